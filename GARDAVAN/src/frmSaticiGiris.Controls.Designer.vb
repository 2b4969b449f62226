Partial Class frmSaticiGiris
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaticiGiris))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtBankaKod = New System.Windows.Forms.TextBox
        Me.txtOnayHsp = New System.Windows.Forms.TextBox
        Me.txtAciklamaHsp = New System.Windows.Forms.TextBox
        Me.cbDovizRef = New System.Windows.Forms.ComboBox
        Me.cbSehirHsp = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnTemizle = New System.Windows.Forms.Button
        Me.btnCikar = New System.Windows.Forms.Button
        Me.btnEkle = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtKulRefHsp = New System.Windows.Forms.TextBox
        Me.cbHesaplar = New System.Windows.Forms.ComboBox
        Me.cbBankaKod = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.rbIbanNo = New System.Windows.Forms.RadioButton
        Me.rbHesapNo = New System.Windows.Forms.RadioButton
        Me.chkSilindiHsp = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtIbanNo = New System.Windows.Forms.TextBox
        Me.txtSubeKod = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbSubeAd = New System.Windows.Forms.ComboBox
        Me.txtHesapNo = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbOdemeTipi = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtTCKimlikNo = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtReferans = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbSaticiGrupRef = New System.Windows.Forms.ComboBox
        Me.txtOnay = New System.Windows.Forms.TextBox
        Me.txtKulRef = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkSilindi = New System.Windows.Forms.CheckBox
        Me.txtSistemTarihi = New System.Windows.Forms.TextBox
        Me.txtAciklama = New System.Windows.Forms.TextBox
        Me.cbSehir = New System.Windows.Forms.ComboBox
        Me.txtAdres = New System.Windows.Forms.TextBox
        Me.txtWebAdres = New System.Windows.Forms.TextBox
        Me.txtEmailAdres = New System.Windows.Forms.TextBox
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.txtTel = New System.Windows.Forms.TextBox
        Me.txtVergiDairesi = New System.Windows.Forms.TextBox
        Me.txtVergiNo = New System.Windows.Forms.TextBox
        Me.txtUnvan = New System.Windows.Forms.TextBox
        Me.txtSaticiCode = New System.Windows.Forms.TextBox
        Me.txtSaticiRef = New System.Windows.Forms.TextBox
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label13 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.MistyRose
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.btnSil)
        Me.Panel3.Controls.Add(Me.btnKaydet)
        Me.Panel3.Controls.Add(Me.btnYeni)
        Me.Panel3.Controls.Add(Me.btnCikis)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 554)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(784, 52)
        Me.Panel3.TabIndex = 189
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(562, 13)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(89, 28)
        Me.btnSil.TabIndex = 6
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "Satıcı &Sil"
        Me.btnSil.UseVisualStyleBackColor = False
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(457, 13)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(89, 28)
        Me.btnKaydet.TabIndex = 5
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Satıcı &Kaydet"
        Me.btnKaydet.UseVisualStyleBackColor = False
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(352, 13)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(89, 28)
        Me.btnYeni.TabIndex = 4
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni Satıcı"
        Me.btnYeni.UseVisualStyleBackColor = False
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(667, 13)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(89, 28)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 0)
        Me.Panel1.TabIndex = 190
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.txtBankaKod)
        Me.Panel4.Controls.Add(Me.txtOnayHsp)
        Me.Panel4.Controls.Add(Me.txtAciklamaHsp)
        Me.Panel4.Controls.Add(Me.cbDovizRef)
        Me.Panel4.Controls.Add(Me.cbSehirHsp)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.btnTemizle)
        Me.Panel4.Controls.Add(Me.btnCikar)
        Me.Panel4.Controls.Add(Me.btnEkle)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.txtKulRefHsp)
        Me.Panel4.Controls.Add(Me.cbHesaplar)
        Me.Panel4.Controls.Add(Me.cbBankaKod)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.rbIbanNo)
        Me.Panel4.Controls.Add(Me.rbHesapNo)
        Me.Panel4.Controls.Add(Me.chkSilindiHsp)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.txtIbanNo)
        Me.Panel4.Controls.Add(Me.txtSubeKod)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.cbSubeAd)
        Me.Panel4.Controls.Add(Me.txtHesapNo)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.lblBaslik)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel4.Location = New System.Drawing.Point(376, 24)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(408, 530)
        Me.Panel4.TabIndex = 192
        '
        'txtBankaKod
        '
        Me.txtBankaKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBankaKod.Location = New System.Drawing.Point(104, 64)
        Me.txtBankaKod.MaxLength = 4
        Me.txtBankaKod.Name = "txtBankaKod"
        Me.txtBankaKod.Size = New System.Drawing.Size(65, 20)
        Me.txtBankaKod.TabIndex = 18
        '
        'txtOnayHsp
        '
        Me.txtOnayHsp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOnayHsp.Enabled = False
        Me.txtOnayHsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnayHsp.Location = New System.Drawing.Point(104, 267)
        Me.txtOnayHsp.MaxLength = 10
        Me.txtOnayHsp.Name = "txtOnayHsp"
        Me.txtOnayHsp.Size = New System.Drawing.Size(163, 20)
        Me.txtOnayHsp.TabIndex = 28
        '
        'txtAciklamaHsp
        '
        Me.txtAciklamaHsp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAciklamaHsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAciklamaHsp.Location = New System.Drawing.Point(104, 207)
        Me.txtAciklamaHsp.MaxLength = 50
        Me.txtAciklamaHsp.Multiline = True
        Me.txtAciklamaHsp.Name = "txtAciklamaHsp"
        Me.txtAciklamaHsp.Size = New System.Drawing.Size(284, 35)
        Me.txtAciklamaHsp.TabIndex = 27
        '
        'cbDovizRef
        '
        Me.cbDovizRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDovizRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbDovizRef.Location = New System.Drawing.Point(104, 126)
        Me.cbDovizRef.Name = "cbDovizRef"
        Me.cbDovizRef.Size = New System.Drawing.Size(65, 22)
        Me.cbDovizRef.TabIndex = 24
        '
        'cbSehirHsp
        '
        Me.cbSehirHsp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSehirHsp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehirHsp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehirHsp.Location = New System.Drawing.Point(104, 84)
        Me.cbSehirHsp.Name = "cbSehirHsp"
        Me.cbSehirHsp.Size = New System.Drawing.Size(284, 22)
        Me.cbSehirHsp.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(23, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 269
        Me.Label22.Text = "Şehir"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTemizle
        '
        Me.btnTemizle.BackColor = System.Drawing.Color.Gainsboro
        Me.btnTemizle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTemizle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnTemizle.ForeColor = System.Drawing.Color.Black
        Me.btnTemizle.Location = New System.Drawing.Point(104, 368)
        Me.btnTemizle.Name = "btnTemizle"
        Me.btnTemizle.Size = New System.Drawing.Size(72, 24)
        Me.btnTemizle.TabIndex = 30
        Me.btnTemizle.TabStop = False
        Me.btnTemizle.Text = "Yeni Hesap"
        Me.btnTemizle.UseVisualStyleBackColor = False
        '
        'btnCikar
        '
        Me.btnCikar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikar.Enabled = False
        Me.btnCikar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikar.ForeColor = System.Drawing.Color.Black
        Me.btnCikar.Location = New System.Drawing.Point(316, 368)
        Me.btnCikar.Name = "btnCikar"
        Me.btnCikar.Size = New System.Drawing.Size(72, 24)
        Me.btnCikar.TabIndex = 32
        Me.btnCikar.TabStop = False
        Me.btnCikar.Text = "Hesap Sil"
        Me.btnCikar.UseVisualStyleBackColor = False
        '
        'btnEkle
        '
        Me.btnEkle.BackColor = System.Drawing.Color.Gainsboro
        Me.btnEkle.Enabled = False
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.ForeColor = System.Drawing.Color.Black
        Me.btnEkle.Location = New System.Drawing.Point(210, 368)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(72, 24)
        Me.btnEkle.TabIndex = 31
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "Ekle"
        Me.btnEkle.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(0, 320)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(404, 207)
        Me.Label21.TabIndex = 220
        '
        'txtKulRefHsp
        '
        Me.txtKulRefHsp.Location = New System.Drawing.Point(342, 168)
        Me.txtKulRefHsp.Name = "txtKulRefHsp"
        Me.txtKulRefHsp.Size = New System.Drawing.Size(40, 20)
        Me.txtKulRefHsp.TabIndex = 216
        Me.txtKulRefHsp.Visible = False
        '
        'cbHesaplar
        '
        Me.cbHesaplar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbHesaplar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHesaplar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbHesaplar.Location = New System.Drawing.Point(104, 11)
        Me.cbHesaplar.Name = "cbHesaplar"
        Me.cbHesaplar.Size = New System.Drawing.Size(284, 22)
        Me.cbHesaplar.TabIndex = 17
        '
        'cbBankaKod
        '
        Me.cbBankaKod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBankaKod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBankaKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbBankaKod.Location = New System.Drawing.Point(169, 64)
        Me.cbBankaKod.Name = "cbBankaKod"
        Me.cbBankaKod.Size = New System.Drawing.Size(219, 22)
        Me.cbBankaKod.TabIndex = 19
        Me.cbBankaKod.TabStop = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.Location = New System.Drawing.Point(23, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 17)
        Me.Label20.TabIndex = 176
        Me.Label20.Text = "Banka Kod / Ad"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.Location = New System.Drawing.Point(23, 267)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 17)
        Me.Label19.TabIndex = 175
        Me.Label19.Text = "Onay Durum"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbIbanNo
        '
        Me.rbIbanNo.BackColor = System.Drawing.Color.Transparent
        Me.rbIbanNo.Checked = True
        Me.rbIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbIbanNo.Location = New System.Drawing.Point(23, 169)
        Me.rbIbanNo.Name = "rbIbanNo"
        Me.rbIbanNo.Size = New System.Drawing.Size(73, 16)
        Me.rbIbanNo.TabIndex = 34
        Me.rbIbanNo.TabStop = True
        Me.rbIbanNo.Text = "Iban No"
        Me.rbIbanNo.UseVisualStyleBackColor = False
        '
        'rbHesapNo
        '
        Me.rbHesapNo.BackColor = System.Drawing.Color.Transparent
        Me.rbHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbHesapNo.Location = New System.Drawing.Point(23, 148)
        Me.rbHesapNo.Name = "rbHesapNo"
        Me.rbHesapNo.Size = New System.Drawing.Size(73, 16)
        Me.rbHesapNo.TabIndex = 33
        Me.rbHesapNo.Text = "Hesap No"
        Me.rbHesapNo.UseVisualStyleBackColor = False
        '
        'chkSilindiHsp
        '
        Me.chkSilindiHsp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSilindiHsp.BackColor = System.Drawing.Color.Transparent
        Me.chkSilindiHsp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSilindiHsp.Enabled = False
        Me.chkSilindiHsp.ForeColor = System.Drawing.Color.Black
        Me.chkSilindiHsp.Location = New System.Drawing.Point(339, 267)
        Me.chkSilindiHsp.Name = "chkSilindiHsp"
        Me.chkSilindiHsp.Size = New System.Drawing.Size(54, 16)
        Me.chkSilindiHsp.TabIndex = 29
        Me.chkSilindiHsp.Text = "İptal"
        Me.chkSilindiHsp.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.Location = New System.Drawing.Point(23, 207)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 17)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "Açıklama"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.Location = New System.Drawing.Point(23, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.TabIndex = 170
        Me.Label17.Text = "Para Birimi"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIbanNo
        '
        Me.txtIbanNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtIbanNo.Location = New System.Drawing.Point(104, 169)
        Me.txtIbanNo.MaxLength = 26
        Me.txtIbanNo.Name = "txtIbanNo"
        Me.txtIbanNo.Size = New System.Drawing.Size(163, 20)
        Me.txtIbanNo.TabIndex = 26
        '
        'txtSubeKod
        '
        Me.txtSubeKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeKod.Location = New System.Drawing.Point(104, 106)
        Me.txtSubeKod.MaxLength = 5
        Me.txtSubeKod.Name = "txtSubeKod"
        Me.txtSubeKod.Size = New System.Drawing.Size(65, 20)
        Me.txtSubeKod.TabIndex = 22
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.Location = New System.Drawing.Point(23, 106)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 17)
        Me.Label18.TabIndex = 169
        Me.Label18.Text = "Şube Kod / Ad"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSubeAd
        '
        Me.cbSubeAd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSubeAd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubeAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSubeAd.Location = New System.Drawing.Point(169, 106)
        Me.cbSubeAd.Name = "cbSubeAd"
        Me.cbSubeAd.Size = New System.Drawing.Size(219, 22)
        Me.cbSubeAd.TabIndex = 23
        Me.cbSubeAd.TabStop = False
        '
        'txtHesapNo
        '
        Me.txtHesapNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtHesapNo.Location = New System.Drawing.Point(104, 148)
        Me.txtHesapNo.MaxLength = 18
        Me.txtHesapNo.Name = "txtHesapNo"
        Me.txtHesapNo.Size = New System.Drawing.Size(163, 20)
        Me.txtHesapNo.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(28, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 160
        Me.Label16.Text = "Hesaplar"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaslik
        '
        Me.lblBaslik.BackColor = System.Drawing.Color.Gainsboro
        Me.lblBaslik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaslik.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBaslik.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBaslik.Location = New System.Drawing.Point(0, 0)
        Me.lblBaslik.Name = "lblBaslik"
        Me.lblBaslik.Size = New System.Drawing.Size(404, 48)
        Me.lblBaslik.TabIndex = 219
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label25)
        Me.BlendPanel1.Controls.Add(Me.cbOdemeTipi)
        Me.BlendPanel1.Controls.Add(Me.Label24)
        Me.BlendPanel1.Controls.Add(Me.txtTCKimlikNo)
        Me.BlendPanel1.Controls.Add(Me.Label23)
        Me.BlendPanel1.Controls.Add(Me.txtReferans)
        Me.BlendPanel1.Controls.Add(Me.Label14)
        Me.BlendPanel1.Controls.Add(Me.cbSaticiGrupRef)
        Me.BlendPanel1.Controls.Add(Me.txtOnay)
        Me.BlendPanel1.Controls.Add(Me.txtKulRef)
        Me.BlendPanel1.Controls.Add(Me.Label12)
        Me.BlendPanel1.Controls.Add(Me.Label11)
        Me.BlendPanel1.Controls.Add(Me.Label10)
        Me.BlendPanel1.Controls.Add(Me.Label9)
        Me.BlendPanel1.Controls.Add(Me.Label8)
        Me.BlendPanel1.Controls.Add(Me.Label7)
        Me.BlendPanel1.Controls.Add(Me.Label6)
        Me.BlendPanel1.Controls.Add(Me.Label5)
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Controls.Add(Me.Label3)
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Controls.Add(Me.chkSilindi)
        Me.BlendPanel1.Controls.Add(Me.txtSistemTarihi)
        Me.BlendPanel1.Controls.Add(Me.txtAciklama)
        Me.BlendPanel1.Controls.Add(Me.cbSehir)
        Me.BlendPanel1.Controls.Add(Me.txtAdres)
        Me.BlendPanel1.Controls.Add(Me.txtWebAdres)
        Me.BlendPanel1.Controls.Add(Me.txtEmailAdres)
        Me.BlendPanel1.Controls.Add(Me.txtFax)
        Me.BlendPanel1.Controls.Add(Me.txtTel)
        Me.BlendPanel1.Controls.Add(Me.txtVergiDairesi)
        Me.BlendPanel1.Controls.Add(Me.txtVergiNo)
        Me.BlendPanel1.Controls.Add(Me.txtUnvan)
        Me.BlendPanel1.Controls.Add(Me.txtSaticiCode)
        Me.BlendPanel1.Controls.Add(Me.txtSaticiRef)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 24)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(376, 530)
        Me.BlendPanel1.TabIndex = 193
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 16)
        Me.Label25.TabIndex = 253
        Me.Label25.Text = "Ödeme Tipi"
        Me.ToolTip1.SetToolTip(Me.Label25, "Test")
        '
        'cbOdemeTipi
        '
        Me.cbOdemeTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOdemeTipi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOdemeTipi.Location = New System.Drawing.Point(99, 64)
        Me.cbOdemeTipi.Name = "cbOdemeTipi"
        Me.cbOdemeTipi.Size = New System.Drawing.Size(121, 22)
        Me.cbOdemeTipi.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 108)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(75, 16)
        Me.Label24.TabIndex = 251
        Me.Label24.Text = "TC Kimlik No"
        '
        'txtTCKimlikNo
        '
        Me.txtTCKimlikNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTCKimlikNo.Location = New System.Drawing.Point(99, 108)
        Me.txtTCKimlikNo.MaxLength = 11
        Me.txtTCKimlikNo.Name = "txtTCKimlikNo"
        Me.txtTCKimlikNo.Size = New System.Drawing.Size(121, 20)
        Me.txtTCKimlikNo.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 426)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 16)
        Me.Label23.TabIndex = 247
        Me.Label23.Text = "Referans"
        '
        'txtReferans
        '
        Me.txtReferans.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtReferans.Location = New System.Drawing.Point(99, 426)
        Me.txtReferans.MaxLength = 25
        Me.txtReferans.Name = "txtReferans"
        Me.txtReferans.Size = New System.Drawing.Size(253, 20)
        Me.txtReferans.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 16)
        Me.Label14.TabIndex = 245
        Me.Label14.Text = "Grup"
        '
        'cbSaticiGrupRef
        '
        Me.cbSaticiGrupRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSaticiGrupRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSaticiGrupRef.Location = New System.Drawing.Point(99, 86)
        Me.cbSaticiGrupRef.Name = "cbSaticiGrupRef"
        Me.cbSaticiGrupRef.Size = New System.Drawing.Size(121, 22)
        Me.cbSaticiGrupRef.TabIndex = 3
        '
        'txtOnay
        '
        Me.txtOnay.Enabled = False
        Me.txtOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnay.Location = New System.Drawing.Point(99, 475)
        Me.txtOnay.MaxLength = 10
        Me.txtOnay.Name = "txtOnay"
        Me.txtOnay.Size = New System.Drawing.Size(166, 20)
        Me.txtOnay.TabIndex = 15
        '
        'txtKulRef
        '
        Me.txtKulRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtKulRef.Location = New System.Drawing.Point(316, 364)
        Me.txtKulRef.Name = "txtKulRef"
        Me.txtKulRef.Size = New System.Drawing.Size(35, 20)
        Me.txtKulRef.TabIndex = 243
        Me.txtKulRef.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 475)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 242
        Me.Label12.Text = "Onay Durum"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 363)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 16)
        Me.Label11.TabIndex = 241
        Me.Label11.Text = "Şehir"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 322)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 16)
        Me.Label10.TabIndex = 240
        Me.Label10.Text = "Adres"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 16)
        Me.Label9.TabIndex = 239
        Me.Label9.Text = "Vergi Dairesi"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 16)
        Me.Label8.TabIndex = 238
        Me.Label8.Text = "Vergi No"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 387)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 16)
        Me.Label7.TabIndex = 237
        Me.Label7.Text = "Açıklama"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 267)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 16)
        Me.Label6.TabIndex = 236
        Me.Label6.Text = "Web Adres"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 16)
        Me.Label5.TabIndex = 235
        Me.Label5.Text = "E Mail"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 16)
        Me.Label4.TabIndex = 234
        Me.Label4.Text = "Fax"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 227)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 16)
        Me.Label3.TabIndex = 233
        Me.Label3.Text = "Telefon"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 232
        Me.Label2.Text = "Ünvan"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 231
        Me.Label1.Text = "Satıcı Kodu"
        '
        'chkSilindi
        '
        Me.chkSilindi.BackColor = System.Drawing.Color.Transparent
        Me.chkSilindi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSilindi.Enabled = False
        Me.chkSilindi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSilindi.ForeColor = System.Drawing.Color.Black
        Me.chkSilindi.Location = New System.Drawing.Point(296, 475)
        Me.chkSilindi.Name = "chkSilindi"
        Me.chkSilindi.Size = New System.Drawing.Size(56, 16)
        Me.chkSilindi.TabIndex = 16
        Me.chkSilindi.Text = "İptal"
        Me.chkSilindi.UseVisualStyleBackColor = False
        '
        'txtSistemTarihi
        '
        Me.txtSistemTarihi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSistemTarihi.Location = New System.Drawing.Point(274, 364)
        Me.txtSistemTarihi.Name = "txtSistemTarihi"
        Me.txtSistemTarihi.Size = New System.Drawing.Size(35, 20)
        Me.txtSistemTarihi.TabIndex = 229
        Me.txtSistemTarihi.Visible = False
        '
        'txtAciklama
        '
        Me.txtAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAciklama.Location = New System.Drawing.Point(99, 385)
        Me.txtAciklama.MaxLength = 100
        Me.txtAciklama.Multiline = True
        Me.txtAciklama.Name = "txtAciklama"
        Me.txtAciklama.Size = New System.Drawing.Size(253, 41)
        Me.txtAciklama.TabIndex = 13
        '
        'cbSehir
        '
        Me.cbSehir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehir.Location = New System.Drawing.Point(99, 363)
        Me.cbSehir.Name = "cbSehir"
        Me.cbSehir.Size = New System.Drawing.Size(121, 22)
        Me.cbSehir.TabIndex = 12
        '
        'txtAdres
        '
        Me.txtAdres.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAdres.Location = New System.Drawing.Point(99, 322)
        Me.txtAdres.MaxLength = 100
        Me.txtAdres.Multiline = True
        Me.txtAdres.Name = "txtAdres"
        Me.txtAdres.Size = New System.Drawing.Size(253, 41)
        Me.txtAdres.TabIndex = 11
        '
        'txtWebAdres
        '
        Me.txtWebAdres.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtWebAdres.Location = New System.Drawing.Point(99, 267)
        Me.txtWebAdres.MaxLength = 100
        Me.txtWebAdres.Name = "txtWebAdres"
        Me.txtWebAdres.Size = New System.Drawing.Size(253, 20)
        Me.txtWebAdres.TabIndex = 10
        '
        'txtEmailAdres
        '
        Me.txtEmailAdres.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtEmailAdres.Location = New System.Drawing.Point(99, 207)
        Me.txtEmailAdres.MaxLength = 100
        Me.txtEmailAdres.Name = "txtEmailAdres"
        Me.txtEmailAdres.Size = New System.Drawing.Size(253, 20)
        Me.txtEmailAdres.TabIndex = 7
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtFax.Location = New System.Drawing.Point(99, 247)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(253, 20)
        Me.txtFax.TabIndex = 9
        '
        'txtTel
        '
        Me.txtTel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTel.Location = New System.Drawing.Point(99, 227)
        Me.txtTel.MaxLength = 50
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(253, 20)
        Me.txtTel.TabIndex = 8
        '
        'txtVergiDairesi
        '
        Me.txtVergiDairesi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtVergiDairesi.Location = New System.Drawing.Point(99, 148)
        Me.txtVergiDairesi.MaxLength = 50
        Me.txtVergiDairesi.Name = "txtVergiDairesi"
        Me.txtVergiDairesi.Size = New System.Drawing.Size(253, 20)
        Me.txtVergiDairesi.TabIndex = 6
        '
        'txtVergiNo
        '
        Me.txtVergiNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtVergiNo.Location = New System.Drawing.Point(99, 128)
        Me.txtVergiNo.MaxLength = 10
        Me.txtVergiNo.Name = "txtVergiNo"
        Me.txtVergiNo.Size = New System.Drawing.Size(121, 20)
        Me.txtVergiNo.TabIndex = 5
        '
        'txtUnvan
        '
        Me.txtUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUnvan.Location = New System.Drawing.Point(99, 32)
        Me.txtUnvan.MaxLength = 40
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Size = New System.Drawing.Size(250, 20)
        Me.txtUnvan.TabIndex = 1
        '
        'txtSaticiCode
        '
        Me.txtSaticiCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiCode.Location = New System.Drawing.Point(99, 11)
        Me.txtSaticiCode.MaxLength = 35
        Me.txtSaticiCode.Name = "txtSaticiCode"
        Me.txtSaticiCode.Size = New System.Drawing.Size(179, 20)
        Me.txtSaticiCode.TabIndex = 0
        '
        'txtSaticiRef
        '
        Me.txtSaticiRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiRef.Location = New System.Drawing.Point(230, 364)
        Me.txtSaticiRef.Name = "txtSaticiRef"
        Me.txtSaticiRef.Size = New System.Drawing.Size(35, 20)
        Me.txtSaticiRef.TabIndex = 217
        Me.txtSaticiRef.Visible = False
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel2.Controls.Add(Me.Label13)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(784, 24)
        Me.BlendPanel2.TabIndex = 194
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(780, 20)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Satıcı Giriş"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSaticiGiris
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(784, 606)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaticiGiris"
        Me.Text = "Satıcı Giriş ve Güncelleme Ekranı"
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.BlendPanel1.ResumeLayout(False)
        Me.BlendPanel1.PerformLayout()
        Me.BlendPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
