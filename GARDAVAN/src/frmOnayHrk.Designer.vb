Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOnayHrk))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnReddet = New System.Windows.Forms.Button
        Me.btnOnayla = New System.Windows.Forms.Button
        Me.btnDetay = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcOnay = New System.Windows.Forms.TabControl
        Me.tpSatici = New System.Windows.Forms.TabPage
        Me.chkSK_Satici = New System.Windows.Forms.CheckBox
        Me.lvSatici = New System.Windows.Forms.ListView
        Me.chOnay = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRef = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRef = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRef = New System.Windows.Forms.ColumnHeader
        Me.chKayitRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chKulAd = New System.Windows.Forms.ColumnHeader
        Me.chOnayIstekTarih = New System.Windows.Forms.ColumnHeader
        Me.tpSaticiHesap = New System.Windows.Forms.TabPage
        Me.chkSK_Hesap = New System.Windows.Forms.CheckBox
        Me.lvHesap = New System.Windows.Forms.ListView
        Me.chOnayHsp = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRefHsp = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRefHsp = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRefHsp = New System.Windows.Forms.ColumnHeader
        Me.chKayitRefHsp = New System.Windows.Forms.ColumnHeader
        Me.chSaticiRefHsp = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCodeHsp = New System.Windows.Forms.ColumnHeader
        Me.chUnvanHsp = New System.Windows.Forms.ColumnHeader
        Me.chBankaAdHsp = New System.Windows.Forms.ColumnHeader
        Me.chSubeAdHsp = New System.Windows.Forms.ColumnHeader
        Me.chHesapHsp = New System.Windows.Forms.ColumnHeader
        Me.chDovizAdHsp = New System.Windows.Forms.ColumnHeader
        Me.chKulAdHsp = New System.Windows.Forms.ColumnHeader
        Me.chOnayIstekTarihHsp = New System.Windows.Forms.ColumnHeader
        Me.tpOdeme = New System.Windows.Forms.TabPage
        Me.chkSK_Odeme = New System.Windows.Forms.CheckBox
        Me.lvOdeme = New System.Windows.Forms.ListView
        Me.chOnayOdm = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRefOdm = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRefOdm = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRefOdm = New System.Windows.Forms.ColumnHeader
        Me.chKayitRefOdm = New System.Windows.Forms.ColumnHeader
        Me.chOdemeRefOdm = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTarih = New System.Windows.Forms.ColumnHeader
        Me.chAdetOdm = New System.Windows.Forms.ColumnHeader
        Me.chTutarOdm = New System.Windows.Forms.ColumnHeader
        Me.chAciklamaOdm = New System.Windows.Forms.ColumnHeader
        Me.chKulAdOdm = New System.Windows.Forms.ColumnHeader
        Me.chOnayIstekTarihOdm = New System.Windows.Forms.ColumnHeader
        Me.tpOdemeDetay = New System.Windows.Forms.TabPage
        Me.chkSK_Detay = New System.Windows.Forms.CheckBox
        Me.lvDetay = New System.Windows.Forms.ListView
        Me.chOnayDty = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRefDty = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRefDty = New System.Windows.Forms.ColumnHeader
        Me.chIslemRefDty = New System.Windows.Forms.ColumnHeader
        Me.chKayitRefDty = New System.Windows.Forms.ColumnHeader
        Me.chOdemeRefDty = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTarihDty = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCodeDty = New System.Windows.Forms.ColumnHeader
        Me.chUnvanDty = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.chBankaAdDty = New System.Windows.Forms.ColumnHeader
        Me.chSubeAdDty = New System.Windows.Forms.ColumnHeader
        Me.chHesapDty = New System.Windows.Forms.ColumnHeader
        Me.chDovizAdDty = New System.Windows.Forms.ColumnHeader
        Me.chKulAdDty = New System.Windows.Forms.ColumnHeader
        Me.chOnayIstekTarihDty = New System.Windows.Forms.ColumnHeader
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCizgi2 = New System.Windows.Forms.Label
        Me.lblCizgi = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.Panel2.SuspendLayout()
        Me.tcOnay.SuspendLayout()
        Me.tpSatici.SuspendLayout()
        Me.tpSaticiHesap.SuspendLayout()
        Me.tpOdeme.SuspendLayout()
        Me.tpOdemeDetay.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnReddet)
        Me.Panel2.Controls.Add(Me.btnOnayla)
        Me.Panel2.Controls.Add(Me.btnDetay)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 551)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 52)
        Me.Panel2.TabIndex = 55
        '
        'btnReddet
        '
        Me.btnReddet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnReddet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnReddet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReddet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnReddet.ForeColor = System.Drawing.Color.Black
        Me.btnReddet.Location = New System.Drawing.Point(588, 15)
        Me.btnReddet.Name = "btnReddet"
        Me.btnReddet.Size = New System.Drawing.Size(75, 25)
        Me.btnReddet.TabIndex = 6
        Me.btnReddet.TabStop = False
        Me.btnReddet.Text = "&Reddet"
        '
        'btnOnayla
        '
        Me.btnOnayla.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnOnayla.BackColor = System.Drawing.Color.Gainsboro
        Me.btnOnayla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOnayla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnOnayla.ForeColor = System.Drawing.Color.Black
        Me.btnOnayla.Location = New System.Drawing.Point(498, 15)
        Me.btnOnayla.Name = "btnOnayla"
        Me.btnOnayla.Size = New System.Drawing.Size(75, 25)
        Me.btnOnayla.TabIndex = 5
        Me.btnOnayla.TabStop = False
        Me.btnOnayla.Text = "&Onayla"
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.Black
        Me.btnDetay.Location = New System.Drawing.Point(408, 15)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 4
        Me.btnDetay.TabStop = False
        Me.btnDetay.Text = "&Detay"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(678, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'tcOnay
        '
        Me.tcOnay.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcOnay.Controls.Add(Me.tpSatici)
        Me.tcOnay.Controls.Add(Me.tpSaticiHesap)
        Me.tcOnay.Controls.Add(Me.tpOdeme)
        Me.tcOnay.Controls.Add(Me.tpOdemeDetay)
        Me.tcOnay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcOnay.ItemSize = New System.Drawing.Size(150, 25)
        Me.tcOnay.Location = New System.Drawing.Point(0, 69)
        Me.tcOnay.Name = "tcOnay"
        Me.tcOnay.SelectedIndex = 0
        Me.tcOnay.Size = New System.Drawing.Size(782, 482)
        Me.tcOnay.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcOnay.TabIndex = 61
        '
        'tpSatici
        '
        Me.tpSatici.Controls.Add(Me.chkSK_Satici)
        Me.tpSatici.Controls.Add(Me.lvSatici)
        Me.tpSatici.Location = New System.Drawing.Point(4, 29)
        Me.tpSatici.Name = "tpSatici"
        Me.tpSatici.Size = New System.Drawing.Size(774, 449)
        Me.tpSatici.TabIndex = 0
        Me.tpSatici.Text = "Satıcılar"
        '
        'chkSK_Satici
        '
        Me.chkSK_Satici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSK_Satici.ForeColor = System.Drawing.Color.Black
        Me.chkSK_Satici.Location = New System.Drawing.Point(4, 10)
        Me.chkSK_Satici.Name = "chkSK_Satici"
        Me.chkSK_Satici.Size = New System.Drawing.Size(81, 16)
        Me.chkSK_Satici.TabIndex = 62
        Me.chkSK_Satici.Text = "Seç/Kaldır"
        '
        'lvSatici
        '
        Me.lvSatici.Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.lvSatici.BackColor = System.Drawing.Color.White
        Me.lvSatici.CheckBoxes = True
        Me.lvSatici.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnay, Me.chOnaySeviyeRef, Me.chOnayAlanRef, Me.chOnayIslemRef, Me.chKayitRef, Me.chSaticiCode, Me.chUnvan, Me.chKulAd, Me.chOnayIstekTarih})
        Me.lvSatici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSatici.FullRowSelect = True
        Me.lvSatici.GridLines = True
        Me.lvSatici.HideSelection = False
        Me.lvSatici.Location = New System.Drawing.Point(-1, 26)
        Me.lvSatici.MultiSelect = False
        Me.lvSatici.Name = "lvSatici"
        Me.lvSatici.Size = New System.Drawing.Size(775, 423)
        Me.lvSatici.TabIndex = 61
        Me.lvSatici.View = System.Windows.Forms.View.Details
        '
        'chOnay
        '
        Me.chOnay.Text = "Onay"
        Me.chOnay.Width = 140
        '
        'chOnaySeviyeRef
        '
        Me.chOnaySeviyeRef.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRef.Width = 0
        '
        'chOnayAlanRef
        '
        Me.chOnayAlanRef.Text = "Onay Alanları"
        Me.chOnayAlanRef.Width = 0
        '
        'chOnayIslemRef
        '
        Me.chOnayIslemRef.Text = "İşlem Tipi"
        Me.chOnayIslemRef.Width = 0
        '
        'chKayitRef
        '
        Me.chKayitRef.Text = "Satıcı Ref"
        Me.chKayitRef.Width = 0
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 100
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvanı"
        Me.chUnvan.Width = 240
        '
        'chKulAd
        '
        Me.chKulAd.Text = "Onay İsteyen Kullanıcı"
        Me.chKulAd.Width = 135
        '
        'chOnayIstekTarih
        '
        Me.chOnayIstekTarih.Text = "Onay İstek Tarihi"
        Me.chOnayIstekTarih.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOnayIstekTarih.Width = 120
        '
        'tpSaticiHesap
        '
        Me.tpSaticiHesap.Controls.Add(Me.chkSK_Hesap)
        Me.tpSaticiHesap.Controls.Add(Me.lvHesap)
        Me.tpSaticiHesap.Location = New System.Drawing.Point(4, 29)
        Me.tpSaticiHesap.Name = "tpSaticiHesap"
        Me.tpSaticiHesap.Size = New System.Drawing.Size(774, 449)
        Me.tpSaticiHesap.TabIndex = 1
        Me.tpSaticiHesap.Text = "Satıcı Hesap"
        '
        'chkSK_Hesap
        '
        Me.chkSK_Hesap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSK_Hesap.ForeColor = System.Drawing.Color.Black
        Me.chkSK_Hesap.Location = New System.Drawing.Point(4, 10)
        Me.chkSK_Hesap.Name = "chkSK_Hesap"
        Me.chkSK_Hesap.Size = New System.Drawing.Size(81, 16)
        Me.chkSK_Hesap.TabIndex = 64
        Me.chkSK_Hesap.Text = "Seç/Kaldır"
        '
        'lvHesap
        '
        Me.lvHesap.Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.lvHesap.BackColor = System.Drawing.Color.White
        Me.lvHesap.CheckBoxes = True
        Me.lvHesap.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayHsp, Me.chOnaySeviyeRefHsp, Me.chOnayAlanRefHsp, Me.chOnayIslemRefHsp, Me.chKayitRefHsp, Me.chSaticiRefHsp, Me.chSaticiCodeHsp, Me.chUnvanHsp, Me.chBankaAdHsp, Me.chSubeAdHsp, Me.chHesapHsp, Me.chDovizAdHsp, Me.chKulAdHsp, Me.chOnayIstekTarihHsp})
        Me.lvHesap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvHesap.FullRowSelect = True
        Me.lvHesap.GridLines = True
        Me.lvHesap.HideSelection = False
        Me.lvHesap.Location = New System.Drawing.Point(-1, 26)
        Me.lvHesap.MultiSelect = False
        Me.lvHesap.Name = "lvHesap"
        Me.lvHesap.Size = New System.Drawing.Size(775, 423)
        Me.lvHesap.TabIndex = 63
        Me.lvHesap.View = System.Windows.Forms.View.Details
        '
        'chOnayHsp
        '
        Me.chOnayHsp.Text = "Onay"
        Me.chOnayHsp.Width = 140
        '
        'chOnaySeviyeRefHsp
        '
        Me.chOnaySeviyeRefHsp.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRefHsp.Width = 0
        '
        'chOnayAlanRefHsp
        '
        Me.chOnayAlanRefHsp.Text = "Onay Alanları"
        Me.chOnayAlanRefHsp.Width = 0
        '
        'chOnayIslemRefHsp
        '
        Me.chOnayIslemRefHsp.Text = "İşlem Tipi"
        Me.chOnayIslemRefHsp.Width = 0
        '
        'chKayitRefHsp
        '
        Me.chKayitRefHsp.Text = "Satıcı Hesap Ref"
        Me.chKayitRefHsp.Width = 0
        '
        'chSaticiRefHsp
        '
        Me.chSaticiRefHsp.Text = "Satıcı Ref"
        Me.chSaticiRefHsp.Width = 0
        '
        'chSaticiCodeHsp
        '
        Me.chSaticiCodeHsp.Text = "Satıcı Kodu"
        Me.chSaticiCodeHsp.Width = 90
        '
        'chUnvanHsp
        '
        Me.chUnvanHsp.Text = "Ünvanı"
        Me.chUnvanHsp.Width = 220
        '
        'chBankaAdHsp
        '
        Me.chBankaAdHsp.Text = "Banka"
        Me.chBankaAdHsp.Width = 130
        '
        'chSubeAdHsp
        '
        Me.chSubeAdHsp.Text = "Şube"
        Me.chSubeAdHsp.Width = 150
        '
        'chHesapHsp
        '
        Me.chHesapHsp.Text = "Hesap"
        Me.chHesapHsp.Width = 100
        '
        'chDovizAdHsp
        '
        Me.chDovizAdHsp.Text = "Döviz"
        Me.chDovizAdHsp.Width = 40
        '
        'chKulAdHsp
        '
        Me.chKulAdHsp.Text = "Onay İsteyen Kullanıcı"
        Me.chKulAdHsp.Width = 135
        '
        'chOnayIstekTarihHsp
        '
        Me.chOnayIstekTarihHsp.Text = "Onay İstek Tarihi"
        Me.chOnayIstekTarihHsp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOnayIstekTarihHsp.Width = 120
        '
        'tpOdeme
        '
        Me.tpOdeme.Controls.Add(Me.chkSK_Odeme)
        Me.tpOdeme.Controls.Add(Me.lvOdeme)
        Me.tpOdeme.Location = New System.Drawing.Point(4, 29)
        Me.tpOdeme.Name = "tpOdeme"
        Me.tpOdeme.Size = New System.Drawing.Size(774, 449)
        Me.tpOdeme.TabIndex = 2
        Me.tpOdeme.Text = "Toplu Ödeme"
        '
        'chkSK_Odeme
        '
        Me.chkSK_Odeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSK_Odeme.ForeColor = System.Drawing.Color.Black
        Me.chkSK_Odeme.Location = New System.Drawing.Point(4, 10)
        Me.chkSK_Odeme.Name = "chkSK_Odeme"
        Me.chkSK_Odeme.Size = New System.Drawing.Size(81, 16)
        Me.chkSK_Odeme.TabIndex = 64
        Me.chkSK_Odeme.Text = "Seç/Kaldır"
        '
        'lvOdeme
        '
        Me.lvOdeme.Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.lvOdeme.BackColor = System.Drawing.Color.White
        Me.lvOdeme.CheckBoxes = True
        Me.lvOdeme.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayOdm, Me.chOnaySeviyeRefOdm, Me.chOnayAlanRefOdm, Me.chOnayIslemRefOdm, Me.chKayitRefOdm, Me.chOdemeRefOdm, Me.chOdemeTarih, Me.chAdetOdm, Me.chTutarOdm, Me.chAciklamaOdm, Me.chKulAdOdm, Me.chOnayIstekTarihOdm})
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(-1, 26)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(775, 423)
        Me.lvOdeme.TabIndex = 63
        Me.lvOdeme.View = System.Windows.Forms.View.Details
        '
        'chOnayOdm
        '
        Me.chOnayOdm.Text = "Onay"
        Me.chOnayOdm.Width = 140
        '
        'chOnaySeviyeRefOdm
        '
        Me.chOnaySeviyeRefOdm.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRefOdm.Width = 0
        '
        'chOnayAlanRefOdm
        '
        Me.chOnayAlanRefOdm.Text = "Onay Alanları"
        Me.chOnayAlanRefOdm.Width = 0
        '
        'chOnayIslemRefOdm
        '
        Me.chOnayIslemRefOdm.Text = "İşlem Tipi"
        Me.chOnayIslemRefOdm.Width = 0
        '
        'chKayitRefOdm
        '
        Me.chKayitRefOdm.Text = "Ödeme No"
        Me.chKayitRefOdm.Width = 0
        '
        'chOdemeRefOdm
        '
        Me.chOdemeRefOdm.Text = "Ödeme No"
        Me.chOdemeRefOdm.Width = 70
        '
        'chOdemeTarih
        '
        Me.chOdemeTarih.Text = "Ödeme Tarihi"
        Me.chOdemeTarih.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOdemeTarih.Width = 80
        '
        'chAdetOdm
        '
        Me.chAdetOdm.Text = "Adet"
        Me.chAdetOdm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chAdetOdm.Width = 80
        '
        'chTutarOdm
        '
        Me.chTutarOdm.Text = "Tutar"
        Me.chTutarOdm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutarOdm.Width = 120
        '
        'chAciklamaOdm
        '
        Me.chAciklamaOdm.Text = "Açıklama"
        Me.chAciklamaOdm.Width = 130
        '
        'chKulAdOdm
        '
        Me.chKulAdOdm.Text = "Onay İsteyen Kullanıcı"
        Me.chKulAdOdm.Width = 135
        '
        'chOnayIstekTarihOdm
        '
        Me.chOnayIstekTarihOdm.Text = "Onay İstek Tarihi"
        Me.chOnayIstekTarihOdm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOnayIstekTarihOdm.Width = 120
        '
        'tpOdemeDetay
        '
        Me.tpOdemeDetay.Controls.Add(Me.chkSK_Detay)
        Me.tpOdemeDetay.Controls.Add(Me.lvDetay)
        Me.tpOdemeDetay.Location = New System.Drawing.Point(4, 29)
        Me.tpOdemeDetay.Name = "tpOdemeDetay"
        Me.tpOdemeDetay.Size = New System.Drawing.Size(774, 449)
        Me.tpOdemeDetay.TabIndex = 3
        Me.tpOdemeDetay.Text = "Ödeme Detay Satırı"
        '
        'chkSK_Detay
        '
        Me.chkSK_Detay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSK_Detay.ForeColor = System.Drawing.Color.Black
        Me.chkSK_Detay.Location = New System.Drawing.Point(4, 10)
        Me.chkSK_Detay.Name = "chkSK_Detay"
        Me.chkSK_Detay.Size = New System.Drawing.Size(81, 16)
        Me.chkSK_Detay.TabIndex = 66
        Me.chkSK_Detay.Text = "Seç/Kaldır"
        '
        'lvDetay
        '
        Me.lvDetay.Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.lvDetay.BackColor = System.Drawing.Color.White
        Me.lvDetay.CheckBoxes = True
        Me.lvDetay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayDty, Me.chOnaySeviyeRefDty, Me.chOnayAlanRefDty, Me.chIslemRefDty, Me.chKayitRefDty, Me.chOdemeRefDty, Me.chOdemeTarihDty, Me.chSaticiCodeDty, Me.chUnvanDty, Me.chTutar, Me.chBankaAdDty, Me.chSubeAdDty, Me.chHesapDty, Me.chDovizAdDty, Me.chKulAdDty, Me.chOnayIstekTarihDty})
        Me.lvDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvDetay.FullRowSelect = True
        Me.lvDetay.GridLines = True
        Me.lvDetay.HideSelection = False
        Me.lvDetay.Location = New System.Drawing.Point(-1, 26)
        Me.lvDetay.MultiSelect = False
        Me.lvDetay.Name = "lvDetay"
        Me.lvDetay.Size = New System.Drawing.Size(775, 423)
        Me.lvDetay.TabIndex = 65
        Me.lvDetay.View = System.Windows.Forms.View.Details
        '
        'chOnayDty
        '
        Me.chOnayDty.Text = "Onay"
        Me.chOnayDty.Width = 140
        '
        'chOnaySeviyeRefDty
        '
        Me.chOnaySeviyeRefDty.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRefDty.Width = 0
        '
        'chOnayAlanRefDty
        '
        Me.chOnayAlanRefDty.Text = "Onay Alanları"
        Me.chOnayAlanRefDty.Width = 0
        '
        'chIslemRefDty
        '
        Me.chIslemRefDty.Text = "İşlem Tipi"
        Me.chIslemRefDty.Width = 0
        '
        'chKayitRefDty
        '
        Me.chKayitRefDty.Text = "Satıcı Hesap Ref"
        Me.chKayitRefDty.Width = 0
        '
        'chOdemeRefDty
        '
        Me.chOdemeRefDty.Text = "Ödeme No"
        Me.chOdemeRefDty.Width = 70
        '
        'chOdemeTarihDty
        '
        Me.chOdemeTarihDty.Text = "Ödeme Tarihi"
        Me.chOdemeTarihDty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOdemeTarihDty.Width = 75
        '
        'chSaticiCodeDty
        '
        Me.chSaticiCodeDty.Text = "Satıcı Kodu"
        Me.chSaticiCodeDty.Width = 75
        '
        'chUnvanDty
        '
        Me.chUnvanDty.Text = "Ünvanı"
        Me.chUnvanDty.Width = 220
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutar.Width = 100
        '
        'chBankaAdDty
        '
        Me.chBankaAdDty.Text = "Banka"
        Me.chBankaAdDty.Width = 130
        '
        'chSubeAdDty
        '
        Me.chSubeAdDty.Text = "Şube"
        Me.chSubeAdDty.Width = 150
        '
        'chHesapDty
        '
        Me.chHesapDty.Text = "Hesap"
        Me.chHesapDty.Width = 100
        '
        'chDovizAdDty
        '
        Me.chDovizAdDty.Text = "Döviz"
        Me.chDovizAdDty.Width = 40
        '
        'chKulAdDty
        '
        Me.chKulAdDty.Text = "Onay İsteyen Kullanıcı"
        Me.chKulAdDty.Width = 135
        '
        'chOnayIstekTarihDty
        '
        Me.chOnayIstekTarihDty.Text = "Onay İstek Tarihi"
        Me.chOnayIstekTarihDty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOnayIstekTarihDty.Width = 120
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel2.Controls.Add(Me.Label7)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(782, 25)
        Me.BlendPanel2.TabIndex = 62
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(778, 21)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Onaylama Ekranı"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCizgi2
        '
        Me.lblCizgi2.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblCizgi2.BackColor = System.Drawing.Color.White
        Me.lblCizgi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi2.Location = New System.Drawing.Point(-3, 94)
        Me.lblCizgi2.Name = "lblCizgi2"
        Me.lblCizgi2.Size = New System.Drawing.Size(786, 3)
        Me.lblCizgi2.TabIndex = 267
        '
        'lblCizgi
        '
        Me.lblCizgi.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblCizgi.BackColor = System.Drawing.Color.White
        Me.lblCizgi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi.Location = New System.Drawing.Point(-4, 66)
        Me.lblCizgi.Name = "lblCizgi"
        Me.lblCizgi.Size = New System.Drawing.Size(788, 3)
        Me.lblCizgi.TabIndex = 268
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
        Me.Panel1.Size = New System.Drawing.Size(782, 44)
        Me.Panel1.TabIndex = 269
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 14)
        Me.Label1.TabIndex = 294
        Me.Label1.Text = "Firmalar"
        '
        'cbFirma
        '
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.Location = New System.Drawing.Point(72, 9)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(144, 22)
        Me.cbFirma.TabIndex = 293
        '
        'frmOnayHrk
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(782, 603)
        Me.Controls.Add(Me.lblCizgi)
        Me.Controls.Add(Me.lblCizgi2)
        Me.Controls.Add(Me.tcOnay)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOnayHrk"
        Me.Text = "Bekleyen İşlemleri Onaylama Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.tcOnay.ResumeLayout(False)
        Me.tpSatici.ResumeLayout(False)
        Me.tpSaticiHesap.ResumeLayout(False)
        Me.tpOdeme.ResumeLayout(False)
        Me.tpOdemeDetay.ResumeLayout(False)
        Me.BlendPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
