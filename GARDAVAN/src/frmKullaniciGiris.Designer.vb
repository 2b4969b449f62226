Partial Class frmKullaniciGiris
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmKullaniciGiris))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcKullanici = New System.Windows.Forms.TabControl
        Me.tpKulOnayYetkileri = New System.Windows.Forms.TabPage
        Me.lvKulOnayYetki = New System.Windows.Forms.ListView
        Me.chOnayAd = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRef = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRef = New System.Windows.Forms.ColumnHeader
        Me.chIsaret = New System.Windows.Forms.ColumnHeader
        Me.chOnayLimit = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRef = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeAd = New System.Windows.Forms.ColumnHeader
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbFirmaKOY = New System.Windows.Forms.ComboBox
        Me.tpKulYetki = New System.Windows.Forms.TabPage
        Me.cbFirmaYM = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tvYetkiMatrix = New System.Windows.Forms.TreeView
        Me.lblCizgi2 = New System.Windows.Forms.Label
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCizgi1 = New System.Windows.Forms.Label
        Me.lblCizgi3 = New System.Windows.Forms.Label
        Me.EncrAK1 = New encryptSTR.EncrAK
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSifre = New System.Windows.Forms.Button
        Me.chkKulGrup = New System.Windows.Forms.CheckBox
        Me.chkSilindi = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSifre = New System.Windows.Forms.TextBox
        Me.txtAdSoyad = New System.Windows.Forms.TextBox
        Me.txtKulAd = New System.Windows.Forms.TextBox
        Me.txtKulRef = New System.Windows.Forms.TextBox
        Me.Panel2.SuspendLayout()
        Me.tcKullanici.SuspendLayout()
        Me.tpKulOnayYetkileri.SuspendLayout()
        Me.tpKulYetki.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 421)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 52)
        Me.Panel2.TabIndex = 19
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(200, 15)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 0
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni"
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(288, 15)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 1
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(376, 15)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 2
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "&Sil"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(464, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'tcKullanici
        '
        Me.tcKullanici.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcKullanici.Controls.Add(Me.tpKulOnayYetkileri)
        Me.tcKullanici.Controls.Add(Me.tpKulYetki)
        Me.tcKullanici.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcKullanici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcKullanici.ItemSize = New System.Drawing.Size(150, 24)
        Me.tcKullanici.Location = New System.Drawing.Point(0, 106)
        Me.tcKullanici.Name = "tcKullanici"
        Me.tcKullanici.SelectedIndex = 0
        Me.tcKullanici.Size = New System.Drawing.Size(568, 315)
        Me.tcKullanici.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcKullanici.TabIndex = 5
        Me.tcKullanici.TabStop = False
        '
        'tpKulOnayYetkileri
        '
        Me.tpKulOnayYetkileri.BackColor = System.Drawing.SystemColors.Control
        Me.tpKulOnayYetkileri.Controls.Add(Me.lvKulOnayYetki)
        Me.tpKulOnayYetkileri.Controls.Add(Me.Label6)
        Me.tpKulOnayYetkileri.Controls.Add(Me.cbFirmaKOY)
        Me.tpKulOnayYetkileri.Location = New System.Drawing.Point(4, 28)
        Me.tpKulOnayYetkileri.Name = "tpKulOnayYetkileri"
        Me.tpKulOnayYetkileri.Size = New System.Drawing.Size(560, 283)
        Me.tpKulOnayYetkileri.TabIndex = 1
        Me.tpKulOnayYetkileri.Text = "Onaylama Yetkileri"
        Me.tpKulOnayYetkileri.Visible = False
        '
        'lvKulOnayYetki
        '
        Me.lvKulOnayYetki.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvKulOnayYetki.BackColor = System.Drawing.Color.White
        Me.lvKulOnayYetki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayAd, Me.chOnayAlanRef, Me.chOnayIslemRef, Me.chIsaret, Me.chOnayLimit, Me.chOnaySeviyeRef, Me.chOnaySeviyeAd})
        Me.lvKulOnayYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvKulOnayYetki.FullRowSelect = True
        Me.lvKulOnayYetki.GridLines = True
        Me.lvKulOnayYetki.Location = New System.Drawing.Point(2, 38)
        Me.lvKulOnayYetki.MultiSelect = False
        Me.lvKulOnayYetki.Name = "lvKulOnayYetki"
        Me.lvKulOnayYetki.Size = New System.Drawing.Size(552, 264)
        Me.lvKulOnayYetki.TabIndex = 292
        Me.lvKulOnayYetki.TabStop = False
        Me.lvKulOnayYetki.View = System.Windows.Forms.View.Details
        '
        'chOnayAd
        '
        Me.chOnayAd.Text = "Onay"
        Me.chOnayAd.Width = 150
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
        'chIsaret
        '
        Me.chIsaret.Text = ""
        Me.chIsaret.Width = 30
        '
        'chOnayLimit
        '
        Me.chOnayLimit.Text = "Limit"
        Me.chOnayLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chOnayLimit.Width = 80
        '
        'chOnaySeviyeRef
        '
        Me.chOnaySeviyeRef.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRef.Width = 0
        '
        'chOnaySeviyeAd
        '
        Me.chOnaySeviyeAd.Text = "Onay Seviyesi"
        Me.chOnaySeviyeAd.Width = 100
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(322, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 15)
        Me.Label6.TabIndex = 293
        Me.Label6.Text = "Kullanıcıya Tanımlanan Onaylama Yetkileri"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFirmaKOY
        '
        Me.cbFirmaKOY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmaKOY.Location = New System.Drawing.Point(3, 13)
        Me.cbFirmaKOY.Name = "cbFirmaKOY"
        Me.cbFirmaKOY.Size = New System.Drawing.Size(144, 22)
        Me.cbFirmaKOY.TabIndex = 291
        Me.cbFirmaKOY.TabStop = False
        '
        'tpKulYetki
        '
        Me.tpKulYetki.BackColor = System.Drawing.SystemColors.Control
        Me.tpKulYetki.Controls.Add(Me.cbFirmaYM)
        Me.tpKulYetki.Controls.Add(Me.Label7)
        Me.tpKulYetki.Controls.Add(Me.tvYetkiMatrix)
        Me.tpKulYetki.Location = New System.Drawing.Point(4, 28)
        Me.tpKulYetki.Name = "tpKulYetki"
        Me.tpKulYetki.Size = New System.Drawing.Size(560, 283)
        Me.tpKulYetki.TabIndex = 0
        Me.tpKulYetki.Text = "Kullanım Yetkileri"
        '
        'cbFirmaYM
        '
        Me.cbFirmaYM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirmaYM.Location = New System.Drawing.Point(3, 13)
        Me.cbFirmaYM.Name = "cbFirmaYM"
        Me.cbFirmaYM.Size = New System.Drawing.Size(144, 22)
        Me.cbFirmaYM.TabIndex = 290
        Me.cbFirmaYM.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(380, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(174, 15)
        Me.Label7.TabIndex = 289
        Me.Label7.Text = "Kullanıcıya Tanımlanan Yetkiler"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tvYetkiMatrix
        '
        Me.tvYetkiMatrix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvYetkiMatrix.BackColor = System.Drawing.Color.White
        Me.tvYetkiMatrix.CheckBoxes = True
        Me.tvYetkiMatrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tvYetkiMatrix.FullRowSelect = True
        Me.tvYetkiMatrix.ImageIndex = -1
        Me.tvYetkiMatrix.Location = New System.Drawing.Point(2, 38)
        Me.tvYetkiMatrix.Name = "tvYetkiMatrix"
        Me.tvYetkiMatrix.SelectedImageIndex = -1
        Me.tvYetkiMatrix.Size = New System.Drawing.Size(552, 242)
        Me.tvYetkiMatrix.TabIndex = 33
        Me.tvYetkiMatrix.TabStop = False
        '
        'lblCizgi2
        '
        Me.lblCizgi2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi2.BackColor = System.Drawing.Color.White
        Me.lblCizgi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi2.Location = New System.Drawing.Point(-3, 418)
        Me.lblCizgi2.Name = "lblCizgi2"
        Me.lblCizgi2.Size = New System.Drawing.Size(574, 3)
        Me.lblCizgi2.TabIndex = 291
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(CType(1, VbPowerPack.BlendStyle), System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label3)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(568, 25)
        Me.BlendPanel1.TabIndex = 292
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(564, 21)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Kullanıcı Girişi"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCizgi1
        '
        Me.lblCizgi1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi1.BackColor = System.Drawing.Color.White
        Me.lblCizgi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi1.Location = New System.Drawing.Point(0, 129)
        Me.lblCizgi1.Name = "lblCizgi1"
        Me.lblCizgi1.Size = New System.Drawing.Size(577, 3)
        Me.lblCizgi1.TabIndex = 295
        '
        'lblCizgi3
        '
        Me.lblCizgi3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi3.BackColor = System.Drawing.Color.White
        Me.lblCizgi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi3.Location = New System.Drawing.Point(-4, 103)
        Me.lblCizgi3.Name = "lblCizgi3"
        Me.lblCizgi3.Size = New System.Drawing.Size(577, 3)
        Me.lblCizgi3.TabIndex = 296
        '
        'EncrAK1
        '
        Me.EncrAK1.BackColor = System.Drawing.Color.Gray
        Me.EncrAK1.Enabled = False
        Me.EncrAK1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.EncrAK1.ForeColor = System.Drawing.Color.Transparent
        Me.EncrAK1.Location = New System.Drawing.Point(208, 216)
        Me.EncrAK1.Name = "EncrAK1"
        Me.EncrAK1.Size = New System.Drawing.Size(40, 32)
        Me.EncrAK1.TabIndex = 299
        Me.EncrAK1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnSifre)
        Me.Panel1.Controls.Add(Me.chkKulGrup)
        Me.Panel1.Controls.Add(Me.chkSilindi)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSifre)
        Me.Panel1.Controls.Add(Me.txtAdSoyad)
        Me.Panel1.Controls.Add(Me.txtKulAd)
        Me.Panel1.Controls.Add(Me.txtKulRef)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(568, 81)
        Me.Panel1.TabIndex = 300
        '
        'btnSifre
        '
        Me.btnSifre.BackColor = System.Drawing.SystemColors.Control
        Me.btnSifre.Enabled = False
        Me.btnSifre.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSifre.Location = New System.Drawing.Point(219, 33)
        Me.btnSifre.Name = "btnSifre"
        Me.btnSifre.Size = New System.Drawing.Size(48, 17)
        Me.btnSifre.TabIndex = 308
        Me.btnSifre.TabStop = False
        Me.btnSifre.Text = "Şifre Gir"
        '
        'chkKulGrup
        '
        Me.chkKulGrup.BackColor = System.Drawing.Color.Transparent
        Me.chkKulGrup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkKulGrup.Enabled = False
        Me.chkKulGrup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkKulGrup.ForeColor = System.Drawing.Color.Black
        Me.chkKulGrup.Location = New System.Drawing.Point(-3, 52)
        Me.chkKulGrup.Name = "chkKulGrup"
        Me.chkKulGrup.Size = New System.Drawing.Size(112, 16)
        Me.chkKulGrup.TabIndex = 4
        Me.chkKulGrup.TabStop = False
        Me.chkKulGrup.Text = "Yönetici (Admin)"
        Me.chkKulGrup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSilindi
        '
        Me.chkSilindi.BackColor = System.Drawing.Color.Transparent
        Me.chkSilindi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSilindi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSilindi.ForeColor = System.Drawing.Color.Black
        Me.chkSilindi.Location = New System.Drawing.Point(187, 9)
        Me.chkSilindi.Name = "chkSilindi"
        Me.chkSilindi.Size = New System.Drawing.Size(54, 16)
        Me.chkSilindi.TabIndex = 302
        Me.chkSilindi.TabStop = False
        Me.chkSilindi.Text = "Silindi"
        Me.chkSilindi.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 16)
        Me.Label5.TabIndex = 306
        Me.Label5.Text = "Şifre"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(284, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 305
        Me.Label4.Text = "Ad Soyad"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(276, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 304
        Me.Label2.Text = "Kullanıcı Adı"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 303
        Me.Label1.Text = "Kullanıcı Kodu"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSifre
        '
        Me.txtSifre.Enabled = False
        Me.txtSifre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSifre.Location = New System.Drawing.Point(95, 31)
        Me.txtSifre.MaxLength = 50
        Me.txtSifre.Name = "txtSifre"
        Me.txtSifre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSifre.Size = New System.Drawing.Size(119, 20)
        Me.txtSifre.TabIndex = 3
        Me.txtSifre.Text = ""
        '
        'txtAdSoyad
        '
        Me.txtAdSoyad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAdSoyad.Location = New System.Drawing.Point(364, 31)
        Me.txtAdSoyad.MaxLength = 50
        Me.txtAdSoyad.Name = "txtAdSoyad"
        Me.txtAdSoyad.Size = New System.Drawing.Size(194, 20)
        Me.txtAdSoyad.TabIndex = 2
        Me.txtAdSoyad.Text = ""
        '
        'txtKulAd
        '
        Me.txtKulAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtKulAd.Location = New System.Drawing.Point(364, 10)
        Me.txtKulAd.MaxLength = 50
        Me.txtKulAd.Name = "txtKulAd"
        Me.txtKulAd.Size = New System.Drawing.Size(194, 20)
        Me.txtKulAd.TabIndex = 1
        Me.txtKulAd.Text = ""
        '
        'txtKulRef
        '
        Me.txtKulRef.Enabled = False
        Me.txtKulRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtKulRef.Location = New System.Drawing.Point(95, 10)
        Me.txtKulRef.Name = "txtKulRef"
        Me.txtKulRef.Size = New System.Drawing.Size(59, 20)
        Me.txtKulRef.TabIndex = 0
        Me.txtKulRef.TabStop = False
        Me.txtKulRef.Text = ""
        '
        'frmKullaniciGiris
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(568, 473)
        Me.Controls.Add(Me.lblCizgi3)
        Me.Controls.Add(Me.lblCizgi2)
        Me.Controls.Add(Me.lblCizgi1)
        Me.Controls.Add(Me.EncrAK1)
        Me.Controls.Add(Me.tcKullanici)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKullaniciGiris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kullanıcı Giriş ve Güncelleme"
        Me.Panel2.ResumeLayout(False)
        Me.tcKullanici.ResumeLayout(False)
        Me.tpKulOnayYetkileri.ResumeLayout(False)
        Me.tpKulYetki.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcKullanici As System.Windows.Forms.TabControl
    Friend WithEvents tpKulYetki As System.Windows.Forms.TabPage
    Friend WithEvents tvYetkiMatrix As System.Windows.Forms.TreeView
    Friend WithEvents tpKulOnayYetkileri As System.Windows.Forms.TabPage
    Friend WithEvents lblCizgi2 As System.Windows.Forms.Label
    Friend WithEvents cbFirmaYM As System.Windows.Forms.ComboBox
    Friend WithEvents lvKulOnayYetki As System.Windows.Forms.ListView
    Friend WithEvents chOnayAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIsaret As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayLimit As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbFirmaKOY As System.Windows.Forms.ComboBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCizgi1 As System.Windows.Forms.Label
    Friend WithEvents EncrAK1 As encryptSTR.EncrAK
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSifre As System.Windows.Forms.Button
    Friend WithEvents chkKulGrup As System.Windows.Forms.CheckBox
    Friend WithEvents chkSilindi As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSifre As System.Windows.Forms.TextBox
    Friend WithEvents txtAdSoyad As System.Windows.Forms.TextBox
    Friend WithEvents txtKulAd As System.Windows.Forms.TextBox
    Friend WithEvents txtKulRef As System.Windows.Forms.TextBox
    Friend WithEvents lblCizgi3 As System.Windows.Forms.Label
End Class
