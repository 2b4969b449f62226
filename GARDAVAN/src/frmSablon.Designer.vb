<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSablon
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

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents lblBaslik As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gbAyirac As System.Windows.Forms.GroupBox
    Friend WithEvents rbDiger As System.Windows.Forms.RadioButton
    Friend WithEvents rbBosluk As System.Windows.Forms.RadioButton
    Friend WithEvents rbVgul As System.Windows.Forms.RadioButton
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents txtDiger As System.Windows.Forms.TextBox
    Friend WithEvents cbSablonTip As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbSablonYeri As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbSablonRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbKolonAdi As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBaslangic As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents lblUzunluk As System.Windows.Forms.Label
    Friend WithEvents txtUzunluk As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents btnCikar As System.Windows.Forms.Button
    Friend WithEvents btnYukari As System.Windows.Forms.Button
    Friend WithEvents btnAsagi As System.Windows.Forms.Button
    Friend WithEvents lvSablon As System.Windows.Forms.ListView
    Friend WithEvents chKolonAdi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKolonAciklama As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBaslangic As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUzunluk As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gbAyirac = New System.Windows.Forms.GroupBox
        Me.rbDiger = New System.Windows.Forms.RadioButton
        Me.rbBosluk = New System.Windows.Forms.RadioButton
        Me.rbVgul = New System.Windows.Forms.RadioButton
        Me.rbTab = New System.Windows.Forms.RadioButton
        Me.txtDiger = New System.Windows.Forms.TextBox
        Me.cbSablonTip = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbSablonYeri = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbSablonRef = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbKolonAdi = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBaslangic = New Shorty.Windows.Forms.NumericTextBox
        Me.lblUzunluk = New System.Windows.Forms.Label
        Me.txtUzunluk = New Shorty.Windows.Forms.NumericTextBox
        Me.btnEkle = New System.Windows.Forms.Button
        Me.btnCikar = New System.Windows.Forms.Button
        Me.btnYukari = New System.Windows.Forms.Button
        Me.btnAsagi = New System.Windows.Forms.Button
        Me.lvSablon = New System.Windows.Forms.ListView
        Me.chKolonAdi = New System.Windows.Forms.ColumnHeader
        Me.chKolonAciklama = New System.Windows.Forms.ColumnHeader
        Me.chBaslangic = New System.Windows.Forms.ColumnHeader
        Me.chUzunluk = New System.Windows.Forms.ColumnHeader
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbAyirac.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.MistyRose
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.btnYeni)
        Me.Panel3.Controls.Add(Me.btnKaydet)
        Me.Panel3.Controls.Add(Me.btnSil)
        Me.Panel3.Controls.Add(Me.btnCikis)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 501)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(792, 56)
        Me.Panel3.TabIndex = 60
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(429, 17)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(71, 25)
        Me.btnYeni.TabIndex = 15
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "Yeni"
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(518, 17)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(71, 25)
        Me.btnKaydet.TabIndex = 14
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Kaydet"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(607, 17)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(71, 25)
        Me.btnSil.TabIndex = 12
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "Sil"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(696, 17)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(71, 25)
        Me.btnCikis.TabIndex = 13
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.lblBaslik)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(792, 25)
        Me.BlendPanel1.TabIndex = 61
        '
        'lblBaslik
        '
        Me.lblBaslik.BackColor = System.Drawing.Color.Transparent
        Me.lblBaslik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBaslik.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBaslik.ForeColor = System.Drawing.Color.White
        Me.lblBaslik.Location = New System.Drawing.Point(0, 0)
        Me.lblBaslik.Name = "lblBaslik"
        Me.lblBaslik.Size = New System.Drawing.Size(788, 21)
        Me.lblBaslik.TabIndex = 5
        Me.lblBaslik.Text = "İçeri Aktarım Şablon Tanımlama"
        Me.lblBaslik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.gbAyirac)
        Me.Panel1.Controls.Add(Me.cbSablonTip)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cbSablonYeri)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbSablonRef)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 64)
        Me.Panel1.TabIndex = 106
        '
        'gbAyirac
        '
        Me.gbAyirac.BackColor = System.Drawing.Color.Transparent
        Me.gbAyirac.Controls.Add(Me.rbDiger)
        Me.gbAyirac.Controls.Add(Me.rbBosluk)
        Me.gbAyirac.Controls.Add(Me.rbVgul)
        Me.gbAyirac.Controls.Add(Me.rbTab)
        Me.gbAyirac.Controls.Add(Me.txtDiger)
        Me.gbAyirac.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbAyirac.Location = New System.Drawing.Point(508, 5)
        Me.gbAyirac.Name = "gbAyirac"
        Me.gbAyirac.Size = New System.Drawing.Size(264, 47)
        Me.gbAyirac.TabIndex = 89
        Me.gbAyirac.TabStop = False
        Me.gbAyirac.Text = "Ayıraç"
        '
        'rbDiger
        '
        Me.rbDiger.Checked = True
        Me.rbDiger.Location = New System.Drawing.Point(183, 21)
        Me.rbDiger.Name = "rbDiger"
        Me.rbDiger.Size = New System.Drawing.Size(49, 16)
        Me.rbDiger.TabIndex = 33
        Me.rbDiger.TabStop = True
        Me.rbDiger.Text = "Diğer"
        '
        'rbBosluk
        '
        Me.rbBosluk.Location = New System.Drawing.Point(118, 21)
        Me.rbBosluk.Name = "rbBosluk"
        Me.rbBosluk.Size = New System.Drawing.Size(56, 16)
        Me.rbBosluk.TabIndex = 32
        Me.rbBosluk.Text = "Boşluk"
        '
        'rbVgul
        '
        Me.rbVgul.Location = New System.Drawing.Point(61, 21)
        Me.rbVgul.Name = "rbVgul"
        Me.rbVgul.Size = New System.Drawing.Size(52, 16)
        Me.rbVgul.TabIndex = 31
        Me.rbVgul.Text = "Virgül"
        '
        'rbTab
        '
        Me.rbTab.Location = New System.Drawing.Point(14, 21)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(43, 16)
        Me.rbTab.TabIndex = 30
        Me.rbTab.Text = "Tab"
        '
        'txtDiger
        '
        Me.txtDiger.Location = New System.Drawing.Point(233, 19)
        Me.txtDiger.MaxLength = 1
        Me.txtDiger.Name = "txtDiger"
        Me.txtDiger.Size = New System.Drawing.Size(18, 20)
        Me.txtDiger.TabIndex = 29
        Me.txtDiger.Text = ";"
        Me.txtDiger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbSablonTip
        '
        Me.cbSablonTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSablonTip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSablonTip.Location = New System.Drawing.Point(113, 28)
        Me.cbSablonTip.Name = "cbSablonTip"
        Me.cbSablonTip.Size = New System.Drawing.Size(160, 23)
        Me.cbSablonTip.TabIndex = 84
        Me.cbSablonTip.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(113, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 19)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Şablon Tipi"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSablonYeri
        '
        Me.cbSablonYeri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSablonYeri.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSablonYeri.Location = New System.Drawing.Point(7, 28)
        Me.cbSablonYeri.Name = "cbSablonYeri"
        Me.cbSablonYeri.Size = New System.Drawing.Size(91, 23)
        Me.cbSablonYeri.TabIndex = 83
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 19)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Şablon Yeri"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSablonRef
        '
        Me.cbSablonRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbSablonRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSablonRef.Location = New System.Drawing.Point(296, 28)
        Me.cbSablonRef.Name = "cbSablonRef"
        Me.cbSablonRef.Size = New System.Drawing.Size(192, 23)
        Me.cbSablonRef.TabIndex = 85
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(296, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 19)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Şablon Adı"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Silver
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Kolon Adı"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbKolonAdi
        '
        Me.cbKolonAdi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKolonAdi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbKolonAdi.Location = New System.Drawing.Point(104, 130)
        Me.cbKolonAdi.Name = "cbKolonAdi"
        Me.cbKolonAdi.Size = New System.Drawing.Size(160, 22)
        Me.cbKolonAdi.TabIndex = 107
        Me.cbKolonAdi.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 20)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Başlangıç"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBaslangic
        '
        Me.txtBaslangic.AllowNegative = False
        Me.txtBaslangic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBaslangic.Location = New System.Drawing.Point(104, 158)
        Me.txtBaslangic.Name = "txtBaslangic"
        Me.txtBaslangic.NumericPrecision = 5
        Me.txtBaslangic.NumericScaleOnFocus = 0
        Me.txtBaslangic.NumericScaleOnLostFocus = 0
        Me.txtBaslangic.NumericValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtBaslangic.Size = New System.Drawing.Size(77, 20)
        Me.txtBaslangic.TabIndex = 114
        Me.txtBaslangic.TabStop = False
        Me.txtBaslangic.Text = "1"
        Me.txtBaslangic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBaslangic.ZeroIsValid = True
        '
        'lblUzunluk
        '
        Me.lblUzunluk.BackColor = System.Drawing.Color.Silver
        Me.lblUzunluk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblUzunluk.Location = New System.Drawing.Point(21, 182)
        Me.lblUzunluk.Name = "lblUzunluk"
        Me.lblUzunluk.Size = New System.Drawing.Size(76, 20)
        Me.lblUzunluk.TabIndex = 88
        Me.lblUzunluk.Text = "Uzunluk"
        Me.lblUzunluk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUzunluk
        '
        Me.txtUzunluk.AllowNegative = False
        Me.txtUzunluk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUzunluk.Location = New System.Drawing.Point(104, 182)
        Me.txtUzunluk.Name = "txtUzunluk"
        Me.txtUzunluk.NumericPrecision = 5
        Me.txtUzunluk.NumericScaleOnFocus = 0
        Me.txtUzunluk.NumericScaleOnLostFocus = 0
        Me.txtUzunluk.NumericValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUzunluk.Size = New System.Drawing.Size(77, 20)
        Me.txtUzunluk.TabIndex = 87
        Me.txtUzunluk.TabStop = False
        Me.txtUzunluk.Text = "0"
        Me.txtUzunluk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUzunluk.ZeroIsValid = True
        '
        'btnEkle
        '
        Me.btnEkle.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.Location = New System.Drawing.Point(40, 238)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(60, 24)
        Me.btnEkle.TabIndex = 104
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "Ekle >>"
        '
        'btnCikar
        '
        Me.btnCikar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.btnCikar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCikar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikar.Location = New System.Drawing.Point(164, 238)
        Me.btnCikar.Name = "btnCikar"
        Me.btnCikar.Size = New System.Drawing.Size(60, 24)
        Me.btnCikar.TabIndex = 105
        Me.btnCikar.TabStop = False
        Me.btnCikar.Text = "Çıkar <<"
        '
        'btnYukari
        '
        Me.btnYukari.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.btnYukari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYukari.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYukari.Location = New System.Drawing.Point(40, 268)
        Me.btnYukari.Name = "btnYukari"
        Me.btnYukari.Size = New System.Drawing.Size(60, 24)
        Me.btnYukari.TabIndex = 115
        Me.btnYukari.TabStop = False
        Me.btnYukari.Text = "Yukarı"
        '
        'btnAsagi
        '
        Me.btnAsagi.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.btnAsagi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAsagi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAsagi.Location = New System.Drawing.Point(164, 268)
        Me.btnAsagi.Name = "btnAsagi"
        Me.btnAsagi.Size = New System.Drawing.Size(60, 24)
        Me.btnAsagi.TabIndex = 116
        Me.btnAsagi.TabStop = False
        Me.btnAsagi.Text = "Aşağı"
        '
        'lvSablon
        '
        Me.lvSablon.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.lvSablon.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKolonAdi, Me.chKolonAciklama, Me.chBaslangic, Me.chUzunluk})
        Me.lvSablon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSablon.FullRowSelect = True
        Me.lvSablon.GridLines = True
        Me.lvSablon.HideSelection = False
        Me.lvSablon.Location = New System.Drawing.Point(296, 119)
        Me.lvSablon.MultiSelect = False
        Me.lvSablon.Name = "lvSablon"
        Me.lvSablon.Size = New System.Drawing.Size(480, 370)
        Me.lvSablon.TabIndex = 102
        Me.lvSablon.TabStop = False
        Me.lvSablon.View = System.Windows.Forms.View.Details
        '
        'chKolonAdi
        '
        Me.chKolonAdi.Text = ""
        Me.chKolonAdi.Width = 0
        '
        'chKolonAciklama
        '
        Me.chKolonAciklama.Text = "Kolon Adı"
        Me.chKolonAciklama.Width = 160
        '
        'chBaslangic
        '
        Me.chBaslangic.Text = "Başlangıç"
        Me.chBaslangic.Width = 80
        '
        'chUzunluk
        '
        Me.chUzunluk.Text = "Uzunluk"
        Me.chUzunluk.Width = 80
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Silver
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(264, 97)
        Me.Label13.TabIndex = 111
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(264, 72)
        Me.Label14.TabIndex = 112
        '
        'frmSablon
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(792, 557)
        Me.Controls.Add(Me.btnAsagi)
        Me.Controls.Add(Me.btnYukari)
        Me.Controls.Add(Me.btnCikar)
        Me.Controls.Add(Me.btnEkle)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblUzunluk)
        Me.Controls.Add(Me.txtUzunluk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBaslangic)
        Me.Controls.Add(Me.cbKolonAdi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lvSablon)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Name = "frmSablon"
        Me.Text = "Şablon Tanımlama"
        Me.Panel3.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbAyirac.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
