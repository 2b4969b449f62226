<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaticiAra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvSatici As System.Windows.Forms.ListView
    Friend WithEvents chSaticiRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbHesaplar As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSatirAciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtRefBilgi As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents txtUKod As System.Windows.Forms.TextBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents chGrupAdi As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTutarDetay As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents lblBankaAd As System.Windows.Forms.Label
    Friend WithEvents lblBaslik As System.Windows.Forms.Label
    Friend WithEvents pnlGiris As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSaticiGrupRef As System.Windows.Forms.ComboBox
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUnvan As System.Windows.Forms.TextBox
    Friend WithEvents txtSaticiCode As System.Windows.Forms.TextBox
    Friend WithEvents chSilindiAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayDurumAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCikis2 As System.Windows.Forms.Button
    Friend WithEvents chOdemeTipi As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbOdemeTipi As System.Windows.Forms.ComboBox
    Friend WithEvents chAciklama As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaticiAra))
        Me.pnlGiris = New System.Windows.Forms.Panel
        Me.cbOdemeTipi = New System.Windows.Forms.ComboBox
        Me.lblBankaAd = New System.Windows.Forms.Label
        Me.txtUKod = New System.Windows.Forms.TextBox
        Me.btnEkle = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSatirAciklama = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtRefBilgi = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cbHesaplar = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtTutarDetay = New Shorty.Windows.Forms.NumericTextBox
        Me.lvSatici = New System.Windows.Forms.ListView
        Me.chSaticiRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chGrupAdi = New System.Windows.Forms.ColumnHeader
        Me.chSilindiAd = New System.Windows.Forms.ColumnHeader
        Me.chOnayDurumAd = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTipi = New System.Windows.Forms.ColumnHeader
        Me.chAciklama = New System.Windows.Forms.ColumnHeader
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbSaticiGrupRef = New System.Windows.Forms.ComboBox
        Me.btnAra = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtUnvan = New System.Windows.Forms.TextBox
        Me.txtSaticiCode = New System.Windows.Forms.TextBox
        Me.btnCikis2 = New System.Windows.Forms.Button
        Me.pnlGiris.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGiris
        '
        Me.pnlGiris.BackColor = System.Drawing.Color.MistyRose
        Me.pnlGiris.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGiris.Controls.Add(Me.cbOdemeTipi)
        Me.pnlGiris.Controls.Add(Me.lblBankaAd)
        Me.pnlGiris.Controls.Add(Me.txtUKod)
        Me.pnlGiris.Controls.Add(Me.btnEkle)
        Me.pnlGiris.Controls.Add(Me.btnCikis)
        Me.pnlGiris.Controls.Add(Me.Label18)
        Me.pnlGiris.Controls.Add(Me.txtSatirAciklama)
        Me.pnlGiris.Controls.Add(Me.Label15)
        Me.pnlGiris.Controls.Add(Me.txtRefBilgi)
        Me.pnlGiris.Controls.Add(Me.Label21)
        Me.pnlGiris.Controls.Add(Me.cbHesaplar)
        Me.pnlGiris.Controls.Add(Me.Label22)
        Me.pnlGiris.Controls.Add(Me.txtTutarDetay)
        Me.pnlGiris.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlGiris.Location = New System.Drawing.Point(0, 271)
        Me.pnlGiris.Name = "pnlGiris"
        Me.pnlGiris.Size = New System.Drawing.Size(657, 105)
        Me.pnlGiris.TabIndex = 56
        '
        'cbOdemeTipi
        '
        Me.cbOdemeTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOdemeTipi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOdemeTipi.Location = New System.Drawing.Point(192, 72)
        Me.cbOdemeTipi.Name = "cbOdemeTipi"
        Me.cbOdemeTipi.Size = New System.Drawing.Size(120, 22)
        Me.cbOdemeTipi.TabIndex = 9
        Me.cbOdemeTipi.TabStop = False
        '
        'lblBankaAd
        '
        Me.lblBankaAd.BackColor = System.Drawing.Color.MistyRose
        Me.lblBankaAd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaAd.ForeColor = System.Drawing.Color.Black
        Me.lblBankaAd.Location = New System.Drawing.Point(318, 8)
        Me.lblBankaAd.Name = "lblBankaAd"
        Me.lblBankaAd.Size = New System.Drawing.Size(175, 42)
        Me.lblBankaAd.TabIndex = 261
        '
        'txtUKod
        '
        Me.txtUKod.Location = New System.Drawing.Point(320, 64)
        Me.txtUKod.Name = "txtUKod"
        Me.txtUKod.Size = New System.Drawing.Size(32, 20)
        Me.txtUKod.TabIndex = 260
        Me.txtUKod.Visible = False
        '
        'btnEkle
        '
        Me.btnEkle.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnEkle.BackColor = System.Drawing.Color.Gainsboro
        Me.btnEkle.Enabled = False
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.ForeColor = System.Drawing.Color.Black
        Me.btnEkle.Location = New System.Drawing.Point(500, 67)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(61, 25)
        Me.btnEkle.TabIndex = 10
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "&Ekle"
        Me.btnEkle.UseVisualStyleBackColor = False
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(573, 67)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(61, 25)
        Me.btnCikis.TabIndex = 11
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.MistyRose
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(8, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 257
        Me.Label18.Text = "Açıklama"
        '
        'txtSatirAciklama
        '
        Me.txtSatirAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSatirAciklama.Location = New System.Drawing.Point(72, 52)
        Me.txtSatirAciklama.MaxLength = 60
        Me.txtSatirAciklama.Multiline = True
        Me.txtSatirAciklama.Name = "txtSatirAciklama"
        Me.txtSatirAciklama.Size = New System.Drawing.Size(240, 20)
        Me.txtSatirAciklama.TabIndex = 7
        Me.txtSatirAciklama.TabStop = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.MistyRose
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 255
        Me.Label15.Text = "Referans"
        '
        'txtRefBilgi
        '
        Me.txtRefBilgi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtRefBilgi.Location = New System.Drawing.Point(72, 31)
        Me.txtRefBilgi.MaxLength = 50
        Me.txtRefBilgi.Multiline = True
        Me.txtRefBilgi.Name = "txtRefBilgi"
        Me.txtRefBilgi.Size = New System.Drawing.Size(240, 20)
        Me.txtRefBilgi.TabIndex = 6
        Me.txtRefBilgi.TabStop = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.MistyRose
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 73)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 253
        Me.Label21.Text = "Tutar"
        '
        'cbHesaplar
        '
        Me.cbHesaplar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHesaplar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbHesaplar.Location = New System.Drawing.Point(72, 8)
        Me.cbHesaplar.Name = "cbHesaplar"
        Me.cbHesaplar.Size = New System.Drawing.Size(240, 22)
        Me.cbHesaplar.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.MistyRose
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 244
        Me.Label22.Text = "Hesap"
        '
        'txtTutarDetay
        '
        Me.txtTutarDetay.AcceptsReturn = True
        Me.txtTutarDetay.AcceptsTab = True
        Me.txtTutarDetay.AllowNegative = True
        Me.txtTutarDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTutarDetay.Location = New System.Drawing.Point(72, 73)
        Me.txtTutarDetay.Name = "txtTutarDetay"
        Me.txtTutarDetay.NumericPrecision = 20
        Me.txtTutarDetay.NumericScaleOnFocus = 2
        Me.txtTutarDetay.NumericScaleOnLostFocus = 2
        Me.txtTutarDetay.NumericValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTutarDetay.Size = New System.Drawing.Size(120, 20)
        Me.txtTutarDetay.TabIndex = 8
        Me.txtTutarDetay.Text = "0"
        Me.txtTutarDetay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTutarDetay.ZeroIsValid = True
        '
        'lvSatici
        '
        Me.lvSatici.BackColor = System.Drawing.Color.White
        Me.lvSatici.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiRef, Me.chSaticiCode, Me.chUnvan, Me.chGrupAdi, Me.chSilindiAd, Me.chOnayDurumAd, Me.chOdemeTipi, Me.chAciklama})
        Me.lvSatici.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSatici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSatici.FullRowSelect = True
        Me.lvSatici.GridLines = True
        Me.lvSatici.HideSelection = False
        Me.lvSatici.Location = New System.Drawing.Point(0, 80)
        Me.lvSatici.MultiSelect = False
        Me.lvSatici.Name = "lvSatici"
        Me.lvSatici.Size = New System.Drawing.Size(657, 191)
        Me.lvSatici.TabIndex = 4
        Me.lvSatici.UseCompatibleStateImageBehavior = False
        Me.lvSatici.View = System.Windows.Forms.View.Details
        '
        'chSaticiRef
        '
        Me.chSaticiRef.Text = "Onay"
        Me.chSaticiRef.Width = 0
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 110
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvan"
        Me.chUnvan.Width = 250
        '
        'chGrupAdi
        '
        Me.chGrupAdi.Text = "Grup"
        Me.chGrupAdi.Width = 120
        '
        'chSilindiAd
        '
        Me.chSilindiAd.Text = "İptal"
        Me.chSilindiAd.Width = 0
        '
        'chOnayDurumAd
        '
        Me.chOnayDurumAd.Text = "Onay Durum"
        Me.chOnayDurumAd.Width = 0
        '
        'chOdemeTipi
        '
        Me.chOdemeTipi.Text = "Ödeme Tipi"
        Me.chOdemeTipi.Width = 100
        '
        'chAciklama
        '
        Me.chAciklama.Text = "Açıklama"
        Me.chAciklama.Width = 200
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.lblBaslik)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(657, 25)
        Me.BlendPanel1.TabIndex = 58
        '
        'lblBaslik
        '
        Me.lblBaslik.BackColor = System.Drawing.Color.Transparent
        Me.lblBaslik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBaslik.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBaslik.ForeColor = System.Drawing.Color.White
        Me.lblBaslik.Location = New System.Drawing.Point(0, 0)
        Me.lblBaslik.Name = "lblBaslik"
        Me.lblBaslik.Size = New System.Drawing.Size(653, 21)
        Me.lblBaslik.TabIndex = 2
        Me.lblBaslik.Text = "Satıcı Ara"
        Me.lblBaslik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbSaticiGrupRef)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtUnvan)
        Me.Panel1.Controls.Add(Me.txtSaticiCode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(657, 55)
        Me.Panel1.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(263, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 264
        Me.Label1.Text = "Grup"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSaticiGrupRef
        '
        Me.cbSaticiGrupRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSaticiGrupRef.Location = New System.Drawing.Point(263, 23)
        Me.cbSaticiGrupRef.Name = "cbSaticiGrupRef"
        Me.cbSaticiGrupRef.Size = New System.Drawing.Size(146, 22)
        Me.cbSaticiGrupRef.TabIndex = 2
        '
        'btnAra
        '
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.Black
        Me.btnAra.Location = New System.Drawing.Point(429, 15)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(61, 29)
        Me.btnAra.TabIndex = 3
        Me.btnAra.TabStop = False
        Me.btnAra.Text = "&Ara"
        Me.btnAra.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(109, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 15)
        Me.Label23.TabIndex = 261
        Me.Label23.Text = "Ünvan"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(10, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 15)
        Me.Label24.TabIndex = 260
        Me.Label24.Text = "Satıcı Kodu"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUnvan
        '
        Me.txtUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUnvan.Location = New System.Drawing.Point(109, 23)
        Me.txtUnvan.MaxLength = 100
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Size = New System.Drawing.Size(146, 20)
        Me.txtUnvan.TabIndex = 1
        '
        'txtSaticiCode
        '
        Me.txtSaticiCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiCode.Location = New System.Drawing.Point(10, 23)
        Me.txtSaticiCode.MaxLength = 35
        Me.txtSaticiCode.Name = "txtSaticiCode"
        Me.txtSaticiCode.Size = New System.Drawing.Size(92, 20)
        Me.txtSaticiCode.TabIndex = 0
        '
        'btnCikis2
        '
        Me.btnCikis2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis2.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis2.ForeColor = System.Drawing.Color.Black
        Me.btnCikis2.Location = New System.Drawing.Point(473, 150)
        Me.btnCikis2.Name = "btnCikis2"
        Me.btnCikis2.Size = New System.Drawing.Size(61, 25)
        Me.btnCikis2.TabIndex = 259
        Me.btnCikis2.TabStop = False
        Me.btnCikis2.Text = "&Çıkış"
        Me.btnCikis2.UseVisualStyleBackColor = False
        '
        'frmSaticiAra
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis2
        Me.ClientSize = New System.Drawing.Size(657, 376)
        Me.Controls.Add(Me.lvSatici)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlGiris)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.btnCikis2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaticiAra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Satıcı Arama Ekranı"
        Me.pnlGiris.ResumeLayout(False)
        Me.pnlGiris.PerformLayout()
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
