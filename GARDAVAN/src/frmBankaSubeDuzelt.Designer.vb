Partial Class frmBankaSubeDuzelt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcDuzelt As System.Windows.Forms.TabControl
    Friend WithEvents tpSatici As System.Windows.Forms.TabPage
    Friend WithEvents tpOdeme As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chSaticiRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiHspRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSatici As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbSehir As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbBankaKod As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents rbIbanNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbHesapNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbDovizRef As System.Windows.Forms.ComboBox
    Friend WithEvents txtIbanNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubeKod As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbSubeAd As System.Windows.Forms.ComboBox
    Friend WithEvents txtHesapNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSubeOldStcImg As System.Windows.Forms.Label
    Friend WithEvents lblBankaOldStcImg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDovizAdOldStc As System.Windows.Forms.Label
    Friend WithEvents lblHesapOldStc As System.Windows.Forms.Label
    Friend WithEvents lblSubeOldStc As System.Windows.Forms.Label
    Friend WithEvents lblBankaOldStc As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chOdemeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblSaticiRefStc As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblSubeOldOdmImg As System.Windows.Forms.Label
    Friend WithEvents lblBankaOldOdmImg As System.Windows.Forms.Label
    Friend WithEvents lblDovizAdOldOdm As System.Windows.Forms.Label
    Friend WithEvents lblHesapOldOdm As System.Windows.Forms.Label
    Friend WithEvents lblSubeOldOdm As System.Windows.Forms.Label
    Friend WithEvents lblBankaOldOdm As System.Windows.Forms.Label
    Friend WithEvents lblSaticiRefOdm As System.Windows.Forms.Label
    Friend WithEvents lblTutar As System.Windows.Forms.Label
    Friend WithEvents lblOdemeRef As System.Windows.Forms.Label
    Friend WithEvents lblOdemeTarih As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cbBankaKodOdm As System.Windows.Forms.ComboBox
    Friend WithEvents cbSehirOdm As System.Windows.Forms.ComboBox
    Friend WithEvents txtSubeKodOdm As System.Windows.Forms.TextBox
    Friend WithEvents rbHesapNoOdm As System.Windows.Forms.RadioButton
    Friend WithEvents txtHesapNoOdm As System.Windows.Forms.TextBox
    Friend WithEvents txtIbanNoOdm As System.Windows.Forms.TextBox
    Friend WithEvents cbDovizRefOdm As System.Windows.Forms.ComboBox
    Friend WithEvents rbIbanNoOdm As System.Windows.Forms.RadioButton
    Friend WithEvents cbSubeAdOdm As System.Windows.Forms.ComboBox
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents chSaticiCodeOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvanOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesapOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeDetayRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnKaydetOdm As System.Windows.Forms.Button
    Friend WithEvents btnSilOdm As System.Windows.Forms.Button
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBankaSubeDuzelt))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcDuzelt = New System.Windows.Forms.TabControl
        Me.tpSatici = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbSehir = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbBankaKod = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.rbIbanNo = New System.Windows.Forms.RadioButton
        Me.rbHesapNo = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbDovizRef = New System.Windows.Forms.ComboBox
        Me.txtIbanNo = New System.Windows.Forms.TextBox
        Me.txtSubeKod = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbSubeAd = New System.Windows.Forms.ComboBox
        Me.txtHesapNo = New System.Windows.Forms.TextBox
        Me.lblSubeOldStcImg = New System.Windows.Forms.Label
        Me.lblBankaOldStcImg = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDovizAdOldStc = New System.Windows.Forms.Label
        Me.lblHesapOldStc = New System.Windows.Forms.Label
        Me.lblSubeOldStc = New System.Windows.Forms.Label
        Me.lblBankaOldStc = New System.Windows.Forms.Label
        Me.lblSaticiRefStc = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvSatici = New System.Windows.Forms.ListView
        Me.chSaticiRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chSaticiHspRef = New System.Windows.Forms.ColumnHeader
        Me.chHesap = New System.Windows.Forms.ColumnHeader
        Me.tpOdeme = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblSaticiRefOdm = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblOdemeTarih = New System.Windows.Forms.Label
        Me.lblOdemeRef = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblTutar = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnKaydetOdm = New System.Windows.Forms.Button
        Me.btnSilOdm = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbSehirOdm = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbBankaKodOdm = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.rbIbanNoOdm = New System.Windows.Forms.RadioButton
        Me.rbHesapNoOdm = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.cbDovizRefOdm = New System.Windows.Forms.ComboBox
        Me.txtIbanNoOdm = New System.Windows.Forms.TextBox
        Me.txtSubeKodOdm = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cbSubeAdOdm = New System.Windows.Forms.ComboBox
        Me.txtHesapNoOdm = New System.Windows.Forms.TextBox
        Me.lblSubeOldOdmImg = New System.Windows.Forms.Label
        Me.lblBankaOldOdmImg = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblDovizAdOldOdm = New System.Windows.Forms.Label
        Me.lblHesapOldOdm = New System.Windows.Forms.Label
        Me.lblSubeOldOdm = New System.Windows.Forms.Label
        Me.lblBankaOldOdm = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lvOdeme = New System.Windows.Forms.ListView
        Me.chOdemeRef = New System.Windows.Forms.ColumnHeader
        Me.chOdemeDetayRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCodeOdm = New System.Windows.Forms.ColumnHeader
        Me.chUnvanOdm = New System.Windows.Forms.ColumnHeader
        Me.chHesapOdm = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.Label9 = New System.Windows.Forms.Label
        Me.BlendPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tcDuzelt.SuspendLayout()
        Me.tpSatici.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpOdeme.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label12)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(782, 24)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(778, 20)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Silinen Banka / Şube Bilgilerini Düzeltme"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 585)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 52)
        Me.Panel2.TabIndex = 56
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
        'tcDuzelt
        '
        Me.tcDuzelt.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcDuzelt.Controls.Add(Me.tpSatici)
        Me.tcDuzelt.Controls.Add(Me.tpOdeme)
        Me.tcDuzelt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcDuzelt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcDuzelt.ItemSize = New System.Drawing.Size(200, 25)
        Me.tcDuzelt.Location = New System.Drawing.Point(0, 24)
        Me.tcDuzelt.Name = "tcDuzelt"
        Me.tcDuzelt.SelectedIndex = 0
        Me.tcDuzelt.Size = New System.Drawing.Size(782, 561)
        Me.tcDuzelt.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcDuzelt.TabIndex = 57
        '
        'tpSatici
        '
        Me.tpSatici.Controls.Add(Me.Panel1)
        Me.tpSatici.Controls.Add(Me.Label1)
        Me.tpSatici.Controls.Add(Me.lvSatici)
        Me.tpSatici.Location = New System.Drawing.Point(4, 29)
        Me.tpSatici.Name = "tpSatici"
        Me.tpSatici.Size = New System.Drawing.Size(774, 528)
        Me.tpSatici.TabIndex = 0
        Me.tpSatici.Text = "Satıcı Hesapları Düzeltme"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnKaydet)
        Me.Panel1.Controls.Add(Me.btnSil)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cbSehir)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cbBankaKod)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.rbIbanNo)
        Me.Panel1.Controls.Add(Me.rbHesapNo)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.cbDovizRef)
        Me.Panel1.Controls.Add(Me.txtIbanNo)
        Me.Panel1.Controls.Add(Me.txtSubeKod)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.cbSubeAd)
        Me.Panel1.Controls.Add(Me.txtHesapNo)
        Me.Panel1.Controls.Add(Me.lblSubeOldStcImg)
        Me.Panel1.Controls.Add(Me.lblBankaOldStcImg)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblDovizAdOldStc)
        Me.Panel1.Controls.Add(Me.lblHesapOldStc)
        Me.Panel1.Controls.Add(Me.lblSubeOldStc)
        Me.Panel1.Controls.Add(Me.lblBankaOldStc)
        Me.Panel1.Controls.Add(Me.lblSaticiRefStc)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(352, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 470)
        Me.Panel1.TabIndex = 246
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(336, 16)
        Me.Label8.TabIndex = 272
        Me.Label8.Text = "Lütfen Yeni Hesap Bilgilerini girip kaydı güncelleyiniz."
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(96, 432)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 270
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Kaydet"
        '
        'btnSil
        '
        Me.btnSil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(224, 432)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 269
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "Sil"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(7, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 16)
        Me.Label11.TabIndex = 267
        Me.Label11.Text = "Şehir"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSehir
        '
        Me.cbSehir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehir.Location = New System.Drawing.Point(95, 232)
        Me.cbSehir.Name = "cbSehir"
        Me.cbSehir.Size = New System.Drawing.Size(261, 22)
        Me.cbSehir.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 23)
        Me.Label5.TabIndex = 265
        Me.Label5.Text = "Hesap"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 264
        Me.Label4.Text = "Şube"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbBankaKod
        '
        Me.cbBankaKod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBankaKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbBankaKod.Location = New System.Drawing.Point(95, 208)
        Me.cbBankaKod.Name = "cbBankaKod"
        Me.cbBankaKod.Size = New System.Drawing.Size(261, 22)
        Me.cbBankaKod.TabIndex = 0
        Me.cbBankaKod.TabStop = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.Location = New System.Drawing.Point(-1, 208)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 17)
        Me.Label20.TabIndex = 263
        Me.Label20.Text = "Banka"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbIbanNo
        '
        Me.rbIbanNo.BackColor = System.Drawing.Color.Transparent
        Me.rbIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbIbanNo.Location = New System.Drawing.Point(15, 328)
        Me.rbIbanNo.Name = "rbIbanNo"
        Me.rbIbanNo.Size = New System.Drawing.Size(73, 16)
        Me.rbIbanNo.TabIndex = 6
        Me.rbIbanNo.Text = "Iban No"
        '
        'rbHesapNo
        '
        Me.rbHesapNo.BackColor = System.Drawing.Color.Transparent
        Me.rbHesapNo.Checked = True
        Me.rbHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbHesapNo.Location = New System.Drawing.Point(15, 304)
        Me.rbHesapNo.Name = "rbHesapNo"
        Me.rbHesapNo.Size = New System.Drawing.Size(73, 16)
        Me.rbHesapNo.TabIndex = 5
        Me.rbHesapNo.TabStop = True
        Me.rbHesapNo.Text = "Hesap No"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.Location = New System.Drawing.Point(-1, 280)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.TabIndex = 262
        Me.Label17.Text = "Döviz Cinsi"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbDovizRef
        '
        Me.cbDovizRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDovizRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbDovizRef.Location = New System.Drawing.Point(95, 280)
        Me.cbDovizRef.Name = "cbDovizRef"
        Me.cbDovizRef.Size = New System.Drawing.Size(57, 22)
        Me.cbDovizRef.TabIndex = 4
        '
        'txtIbanNo
        '
        Me.txtIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtIbanNo.Location = New System.Drawing.Point(95, 326)
        Me.txtIbanNo.MaxLength = 27
        Me.txtIbanNo.Name = "txtIbanNo"
        Me.txtIbanNo.Size = New System.Drawing.Size(163, 20)
        Me.txtIbanNo.TabIndex = 8
        Me.txtIbanNo.Text = ""
        '
        'txtSubeKod
        '
        Me.txtSubeKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeKod.Location = New System.Drawing.Point(95, 256)
        Me.txtSubeKod.MaxLength = 5
        Me.txtSubeKod.Name = "txtSubeKod"
        Me.txtSubeKod.Size = New System.Drawing.Size(57, 20)
        Me.txtSubeKod.TabIndex = 2
        Me.txtSubeKod.Text = ""
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.Location = New System.Drawing.Point(-1, 256)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 17)
        Me.Label18.TabIndex = 261
        Me.Label18.Text = "Şube Kod / Ad"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSubeAd
        '
        Me.cbSubeAd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubeAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSubeAd.Location = New System.Drawing.Point(153, 255)
        Me.cbSubeAd.Name = "cbSubeAd"
        Me.cbSubeAd.Size = New System.Drawing.Size(203, 22)
        Me.cbSubeAd.TabIndex = 3
        Me.cbSubeAd.TabStop = False
        '
        'txtHesapNo
        '
        Me.txtHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtHesapNo.Location = New System.Drawing.Point(95, 304)
        Me.txtHesapNo.MaxLength = 18
        Me.txtHesapNo.Name = "txtHesapNo"
        Me.txtHesapNo.Size = New System.Drawing.Size(163, 20)
        Me.txtHesapNo.TabIndex = 7
        Me.txtHesapNo.Text = ""
        '
        'lblSubeOldStcImg
        '
        Me.lblSubeOldStcImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeOldStcImg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSubeOldStcImg.Location = New System.Drawing.Point(263, 84)
        Me.lblSubeOldStcImg.Name = "lblSubeOldStcImg"
        Me.lblSubeOldStcImg.Size = New System.Drawing.Size(31, 23)
        Me.lblSubeOldStcImg.TabIndex = 252
        Me.lblSubeOldStcImg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBankaOldStcImg
        '
        Me.lblBankaOldStcImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankaOldStcImg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaOldStcImg.Location = New System.Drawing.Point(263, 60)
        Me.lblBankaOldStcImg.Name = "lblBankaOldStcImg"
        Me.lblBankaOldStcImg.Size = New System.Drawing.Size(31, 23)
        Me.lblBankaOldStcImg.TabIndex = 251
        Me.lblBankaOldStcImg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 250
        Me.Label3.Text = "Banka"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 16)
        Me.Label2.TabIndex = 249
        Me.Label2.Text = "Satıcı Hesap Bilgileri"
        '
        'lblDovizAdOldStc
        '
        Me.lblDovizAdOldStc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDovizAdOldStc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblDovizAdOldStc.Location = New System.Drawing.Point(263, 108)
        Me.lblDovizAdOldStc.Name = "lblDovizAdOldStc"
        Me.lblDovizAdOldStc.Size = New System.Drawing.Size(31, 23)
        Me.lblDovizAdOldStc.TabIndex = 248
        '
        'lblHesapOldStc
        '
        Me.lblHesapOldStc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHesapOldStc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHesapOldStc.Location = New System.Drawing.Point(95, 108)
        Me.lblHesapOldStc.Name = "lblHesapOldStc"
        Me.lblHesapOldStc.Size = New System.Drawing.Size(167, 23)
        Me.lblHesapOldStc.TabIndex = 247
        '
        'lblSubeOldStc
        '
        Me.lblSubeOldStc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeOldStc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSubeOldStc.Location = New System.Drawing.Point(95, 84)
        Me.lblSubeOldStc.Name = "lblSubeOldStc"
        Me.lblSubeOldStc.Size = New System.Drawing.Size(167, 23)
        Me.lblSubeOldStc.TabIndex = 246
        '
        'lblBankaOldStc
        '
        Me.lblBankaOldStc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankaOldStc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaOldStc.Location = New System.Drawing.Point(95, 60)
        Me.lblBankaOldStc.Name = "lblBankaOldStc"
        Me.lblBankaOldStc.Size = New System.Drawing.Size(167, 23)
        Me.lblBankaOldStc.TabIndex = 245
        '
        'lblSaticiRefStc
        '
        Me.lblSaticiRefStc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaticiRefStc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiRefStc.Location = New System.Drawing.Point(23, 36)
        Me.lblSaticiRefStc.Name = "lblSaticiRefStc"
        Me.lblSaticiRefStc.Size = New System.Drawing.Size(376, 24)
        Me.lblSaticiRefStc.TabIndex = 244
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(412, 152)
        Me.Label6.TabIndex = 268
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label7.Location = New System.Drawing.Point(0, 418)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(412, 48)
        Me.Label7.TabIndex = 271
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(351, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Satıcılar (Banka ve/veya Şube bilgisi güncellenmesi gereken kayıtlar)"
        '
        'lvSatici
        '
        Me.lvSatici.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvSatici.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiRef, Me.chSaticiCode, Me.chUnvan, Me.chSaticiHspRef, Me.chHesap})
        Me.lvSatici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSatici.FullRowSelect = True
        Me.lvSatici.GridLines = True
        Me.lvSatici.HideSelection = False
        Me.lvSatici.Location = New System.Drawing.Point(4, 48)
        Me.lvSatici.MultiSelect = False
        Me.lvSatici.Name = "lvSatici"
        Me.lvSatici.Size = New System.Drawing.Size(336, 471)
        Me.lvSatici.TabIndex = 0
        Me.lvSatici.TabStop = False
        Me.lvSatici.View = System.Windows.Forms.View.Details
        '
        'chSaticiRef
        '
        Me.chSaticiRef.Text = "Satici Ref"
        Me.chSaticiRef.Width = 0
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 76
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvan"
        Me.chUnvan.Width = 151
        '
        'chSaticiHspRef
        '
        Me.chSaticiHspRef.Text = "SaticiHspRef"
        Me.chSaticiHspRef.Width = 0
        '
        'chHesap
        '
        Me.chHesap.Text = "Hesap"
        Me.chHesap.Width = 94
        '
        'tpOdeme
        '
        Me.tpOdeme.Controls.Add(Me.Panel3)
        Me.tpOdeme.Controls.Add(Me.lvOdeme)
        Me.tpOdeme.Controls.Add(Me.Label9)
        Me.tpOdeme.Location = New System.Drawing.Point(4, 29)
        Me.tpOdeme.Name = "tpOdeme"
        Me.tpOdeme.Size = New System.Drawing.Size(774, 528)
        Me.tpOdeme.TabIndex = 1
        Me.tpOdeme.Text = "Ödeme Hesapları Düzeltme"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblSaticiRefOdm)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.lblOdemeTarih)
        Me.Panel3.Controls.Add(Me.lblOdemeRef)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.lblTutar)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.btnKaydetOdm)
        Me.Panel3.Controls.Add(Me.btnSilOdm)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.cbSehirOdm)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.cbBankaKodOdm)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.rbIbanNoOdm)
        Me.Panel3.Controls.Add(Me.rbHesapNoOdm)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.cbDovizRefOdm)
        Me.Panel3.Controls.Add(Me.txtIbanNoOdm)
        Me.Panel3.Controls.Add(Me.txtSubeKodOdm)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.cbSubeAdOdm)
        Me.Panel3.Controls.Add(Me.txtHesapNoOdm)
        Me.Panel3.Controls.Add(Me.lblSubeOldOdmImg)
        Me.Panel3.Controls.Add(Me.lblBankaOldOdmImg)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.lblDovizAdOldOdm)
        Me.Panel3.Controls.Add(Me.lblHesapOldOdm)
        Me.Panel3.Controls.Add(Me.lblSubeOldOdm)
        Me.Panel3.Controls.Add(Me.lblBankaOldOdm)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Location = New System.Drawing.Point(436, 48)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(335, 470)
        Me.Panel3.TabIndex = 247
        '
        'lblSaticiRefOdm
        '
        Me.lblSaticiRefOdm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaticiRefOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiRefOdm.Location = New System.Drawing.Point(85, 77)
        Me.lblSaticiRefOdm.Name = "lblSaticiRefOdm"
        Me.lblSaticiRefOdm.Size = New System.Drawing.Size(233, 24)
        Me.lblSaticiRefOdm.TabIndex = 244
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Silver
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label26.Location = New System.Drawing.Point(27, 77)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 23)
        Me.Label26.TabIndex = 279
        Me.Label26.Text = "Satıcı"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Silver
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.Location = New System.Drawing.Point(150, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 23)
        Me.Label23.TabIndex = 278
        Me.Label23.Text = "Ödeme Tarihi"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Silver
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.Location = New System.Drawing.Point(27, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 23)
        Me.Label22.TabIndex = 277
        Me.Label22.Text = "Ödeme No"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOdemeTarih
        '
        Me.lblOdemeTarih.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOdemeTarih.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeTarih.Location = New System.Drawing.Point(229, 45)
        Me.lblOdemeTarih.Name = "lblOdemeTarih"
        Me.lblOdemeTarih.Size = New System.Drawing.Size(88, 23)
        Me.lblOdemeTarih.TabIndex = 276
        '
        'lblOdemeRef
        '
        Me.lblOdemeRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOdemeRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeRef.Location = New System.Drawing.Point(86, 45)
        Me.lblOdemeRef.Name = "lblOdemeRef"
        Me.lblOdemeRef.Size = New System.Drawing.Size(48, 23)
        Me.lblOdemeRef.TabIndex = 275
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Silver
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label33.Location = New System.Drawing.Point(26, 173)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 23)
        Me.Label33.TabIndex = 274
        Me.Label33.Text = "Tutar"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTutar
        '
        Me.lblTutar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTutar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblTutar.Location = New System.Drawing.Point(85, 173)
        Me.lblTutar.Name = "lblTutar"
        Me.lblTutar.Size = New System.Drawing.Size(201, 23)
        Me.lblTutar.TabIndex = 273
        Me.lblTutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(301, 16)
        Me.Label10.TabIndex = 272
        Me.Label10.Text = "Lütfen Yeni Hesap Bilgilerini girip kaydı güncelleyiniz."
        '
        'btnKaydetOdm
        '
        Me.btnKaydetOdm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKaydetOdm.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydetOdm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydetOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydetOdm.ForeColor = System.Drawing.Color.Black
        Me.btnKaydetOdm.Location = New System.Drawing.Point(96, 432)
        Me.btnKaydetOdm.Name = "btnKaydetOdm"
        Me.btnKaydetOdm.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydetOdm.TabIndex = 270
        Me.btnKaydetOdm.TabStop = False
        Me.btnKaydetOdm.Text = "Kaydet"
        '
        'btnSilOdm
        '
        Me.btnSilOdm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSilOdm.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSilOdm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSilOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSilOdm.ForeColor = System.Drawing.Color.Black
        Me.btnSilOdm.Location = New System.Drawing.Point(224, 432)
        Me.btnSilOdm.Name = "btnSilOdm"
        Me.btnSilOdm.Size = New System.Drawing.Size(75, 25)
        Me.btnSilOdm.TabIndex = 269
        Me.btnSilOdm.TabStop = False
        Me.btnSilOdm.Text = "Sil"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(1, 279)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 16)
        Me.Label13.TabIndex = 267
        Me.Label13.Text = "Şehir"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSehirOdm
        '
        Me.cbSehirOdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehirOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehirOdm.Location = New System.Drawing.Point(85, 279)
        Me.cbSehirOdm.Name = "cbSehirOdm"
        Me.cbSehirOdm.Size = New System.Drawing.Size(233, 22)
        Me.cbSehirOdm.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.Location = New System.Drawing.Point(26, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 23)
        Me.Label14.TabIndex = 265
        Me.Label14.Text = "Hesap"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Silver
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.Location = New System.Drawing.Point(26, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 23)
        Me.Label15.TabIndex = 264
        Me.Label15.Text = "Şube"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbBankaKodOdm
        '
        Me.cbBankaKodOdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBankaKodOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbBankaKodOdm.Location = New System.Drawing.Point(85, 256)
        Me.cbBankaKodOdm.Name = "cbBankaKodOdm"
        Me.cbBankaKodOdm.Size = New System.Drawing.Size(233, 22)
        Me.cbBankaKodOdm.TabIndex = 0
        Me.cbBankaKodOdm.TabStop = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.Location = New System.Drawing.Point(-4, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 17)
        Me.Label16.TabIndex = 263
        Me.Label16.Text = "Banka"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbIbanNoOdm
        '
        Me.rbIbanNoOdm.BackColor = System.Drawing.Color.Transparent
        Me.rbIbanNoOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbIbanNoOdm.Location = New System.Drawing.Point(12, 371)
        Me.rbIbanNoOdm.Name = "rbIbanNoOdm"
        Me.rbIbanNoOdm.Size = New System.Drawing.Size(73, 16)
        Me.rbIbanNoOdm.TabIndex = 6
        Me.rbIbanNoOdm.Text = "Iban No"
        '
        'rbHesapNoOdm
        '
        Me.rbHesapNoOdm.BackColor = System.Drawing.Color.Transparent
        Me.rbHesapNoOdm.Checked = True
        Me.rbHesapNoOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbHesapNoOdm.Location = New System.Drawing.Point(12, 348)
        Me.rbHesapNoOdm.Name = "rbHesapNoOdm"
        Me.rbHesapNoOdm.Size = New System.Drawing.Size(73, 16)
        Me.rbHesapNoOdm.TabIndex = 5
        Me.rbHesapNoOdm.TabStop = True
        Me.rbHesapNoOdm.Text = "Hesap No"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.Location = New System.Drawing.Point(-4, 324)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 17)
        Me.Label19.TabIndex = 262
        Me.Label19.Text = "Döviz Cinsi"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbDovizRefOdm
        '
        Me.cbDovizRefOdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDovizRefOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbDovizRefOdm.Location = New System.Drawing.Point(85, 324)
        Me.cbDovizRefOdm.Name = "cbDovizRefOdm"
        Me.cbDovizRefOdm.Size = New System.Drawing.Size(57, 22)
        Me.cbDovizRefOdm.TabIndex = 4
        '
        'txtIbanNoOdm
        '
        Me.txtIbanNoOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtIbanNoOdm.Location = New System.Drawing.Point(85, 369)
        Me.txtIbanNoOdm.MaxLength = 27
        Me.txtIbanNoOdm.Name = "txtIbanNoOdm"
        Me.txtIbanNoOdm.Size = New System.Drawing.Size(163, 20)
        Me.txtIbanNoOdm.TabIndex = 8
        Me.txtIbanNoOdm.Text = ""
        '
        'txtSubeKodOdm
        '
        Me.txtSubeKodOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeKodOdm.Location = New System.Drawing.Point(85, 302)
        Me.txtSubeKodOdm.MaxLength = 5
        Me.txtSubeKodOdm.Name = "txtSubeKodOdm"
        Me.txtSubeKodOdm.Size = New System.Drawing.Size(57, 20)
        Me.txtSubeKodOdm.TabIndex = 2
        Me.txtSubeKodOdm.Text = ""
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.Location = New System.Drawing.Point(-4, 302)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 17)
        Me.Label21.TabIndex = 261
        Me.Label21.Text = "Şube Kod/Ad"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSubeAdOdm
        '
        Me.cbSubeAdOdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubeAdOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSubeAdOdm.Location = New System.Drawing.Point(143, 301)
        Me.cbSubeAdOdm.Name = "cbSubeAdOdm"
        Me.cbSubeAdOdm.Size = New System.Drawing.Size(175, 22)
        Me.cbSubeAdOdm.TabIndex = 3
        Me.cbSubeAdOdm.TabStop = False
        '
        'txtHesapNoOdm
        '
        Me.txtHesapNoOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtHesapNoOdm.Location = New System.Drawing.Point(85, 348)
        Me.txtHesapNoOdm.MaxLength = 18
        Me.txtHesapNoOdm.Name = "txtHesapNoOdm"
        Me.txtHesapNoOdm.Size = New System.Drawing.Size(163, 20)
        Me.txtHesapNoOdm.TabIndex = 7
        Me.txtHesapNoOdm.Text = ""
        '
        'lblSubeOldOdmImg
        '
        Me.lblSubeOldOdmImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeOldOdmImg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSubeOldOdmImg.Location = New System.Drawing.Point(287, 125)
        Me.lblSubeOldOdmImg.Name = "lblSubeOldOdmImg"
        Me.lblSubeOldOdmImg.Size = New System.Drawing.Size(31, 23)
        Me.lblSubeOldOdmImg.TabIndex = 252
        Me.lblSubeOldOdmImg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBankaOldOdmImg
        '
        Me.lblBankaOldOdmImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankaOldOdmImg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaOldOdmImg.Location = New System.Drawing.Point(287, 101)
        Me.lblBankaOldOdmImg.Name = "lblBankaOldOdmImg"
        Me.lblBankaOldOdmImg.Size = New System.Drawing.Size(31, 23)
        Me.lblBankaOldOdmImg.TabIndex = 251
        Me.lblBankaOldOdmImg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Silver
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.Location = New System.Drawing.Point(26, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 23)
        Me.Label24.TabIndex = 250
        Me.Label24.Text = "Banka"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Silver
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label25.Location = New System.Drawing.Point(26, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(129, 16)
        Me.Label25.TabIndex = 249
        Me.Label25.Text = "Ödeme Bilgileri"
        '
        'lblDovizAdOldOdm
        '
        Me.lblDovizAdOldOdm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDovizAdOldOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblDovizAdOldOdm.Location = New System.Drawing.Point(287, 149)
        Me.lblDovizAdOldOdm.Name = "lblDovizAdOldOdm"
        Me.lblDovizAdOldOdm.Size = New System.Drawing.Size(31, 23)
        Me.lblDovizAdOldOdm.TabIndex = 248
        '
        'lblHesapOldOdm
        '
        Me.lblHesapOldOdm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHesapOldOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHesapOldOdm.Location = New System.Drawing.Point(85, 149)
        Me.lblHesapOldOdm.Name = "lblHesapOldOdm"
        Me.lblHesapOldOdm.Size = New System.Drawing.Size(201, 23)
        Me.lblHesapOldOdm.TabIndex = 247
        '
        'lblSubeOldOdm
        '
        Me.lblSubeOldOdm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeOldOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSubeOldOdm.Location = New System.Drawing.Point(85, 125)
        Me.lblSubeOldOdm.Name = "lblSubeOldOdm"
        Me.lblSubeOldOdm.Size = New System.Drawing.Size(201, 23)
        Me.lblSubeOldOdm.TabIndex = 246
        '
        'lblBankaOldOdm
        '
        Me.lblBankaOldOdm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankaOldOdm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaOldOdm.Location = New System.Drawing.Point(85, 101)
        Me.lblBankaOldOdm.Name = "lblBankaOldOdm"
        Me.lblBankaOldOdm.Size = New System.Drawing.Size(201, 23)
        Me.lblBankaOldOdm.TabIndex = 245
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Silver
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(331, 216)
        Me.Label31.TabIndex = 268
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Silver
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label32.Location = New System.Drawing.Point(0, 418)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(331, 48)
        Me.Label32.TabIndex = 271
        '
        'lvOdeme
        '
        Me.lvOdeme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvOdeme.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOdemeRef, Me.chOdemeDetayRef, Me.chSaticiCodeOdm, Me.chUnvanOdm, Me.chHesapOdm, Me.chTutar})
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(4, 48)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(423, 471)
        Me.lvOdeme.TabIndex = 3
        Me.lvOdeme.TabStop = False
        Me.lvOdeme.View = System.Windows.Forms.View.Details
        '
        'chOdemeRef
        '
        Me.chOdemeRef.Text = "Ödeme No"
        Me.chOdemeRef.Width = 64
        '
        'chOdemeDetayRef
        '
        Me.chOdemeDetayRef.Text = "OdemeDetayRef"
        Me.chOdemeDetayRef.Width = 0
        '
        'chSaticiCodeOdm
        '
        Me.chSaticiCodeOdm.Text = "Satıcı Kodu"
        Me.chSaticiCodeOdm.Width = 70
        '
        'chUnvanOdm
        '
        Me.chUnvanOdm.Text = "Ünvan"
        Me.chUnvanOdm.Width = 133
        '
        'chHesapOdm
        '
        Me.chHesapOdm.Text = "Hesap"
        Me.chHesapOdm.Width = 92
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.Width = 81
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(364, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Ödemeler (Banka ve/veya Şube bilgisi güncellenmesi gereken kayıtlar)"
        '
        'frmBankaSubeDuzelt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(782, 637)
        Me.Controls.Add(Me.tcDuzelt)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBankaSubeDuzelt"
        Me.Text = "Silinen Banka / Şube Bilgilerini Düzeltme Ekranı"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tcDuzelt.ResumeLayout(False)
        Me.tpSatici.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tpOdeme.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
