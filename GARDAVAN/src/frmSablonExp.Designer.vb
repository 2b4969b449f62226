<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSablonExp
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUzunluk As System.Windows.Forms.Label
    Friend WithEvents txtUzunluk As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbVeriTipi As System.Windows.Forms.ComboBox
    Friend WithEvents cbFormatTipi As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAyirac As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtKolonAdi As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBosluk As System.Windows.Forms.TextBox
    Friend WithEvents cbBoslukYeri As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lvSablon As System.Windows.Forms.ListView
    Friend WithEvents chKolonAdi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKolonAciklama As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBaslangic As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUzunluk As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnCikar As System.Windows.Forms.Button
    Friend WithEvents btnEkle As System.Windows.Forms.Button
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
    Friend WithEvents cbKolonYeriRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbKolonAdi As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnYeniKolon As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSablonExp))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblUzunluk = New System.Windows.Forms.Label
        Me.txtUzunluk = New Shorty.Windows.Forms.NumericTextBox
        Me.cbVeriTipi = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbFormatTipi = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAyirac = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtKolonAdi = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBosluk = New System.Windows.Forms.TextBox
        Me.cbBoslukYeri = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lvSablon = New System.Windows.Forms.ListView
        Me.chKolonAdi = New System.Windows.Forms.ColumnHeader
        Me.chKolonAciklama = New System.Windows.Forms.ColumnHeader
        Me.chBaslangic = New System.Windows.Forms.ColumnHeader
        Me.chUzunluk = New System.Windows.Forms.ColumnHeader
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnCikar = New System.Windows.Forms.Button
        Me.btnEkle = New System.Windows.Forms.Button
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
        Me.cbKolonYeriRef = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbKolonAdi = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnYeniKolon = New System.Windows.Forms.Button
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
        Me.lblBaslik.Text = "Şablon Tanımlama"
        Me.lblBaslik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(41, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Kolon Adı"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUzunluk
        '
        Me.lblUzunluk.BackColor = System.Drawing.Color.LightGray
        Me.lblUzunluk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblUzunluk.Location = New System.Drawing.Point(41, 298)
        Me.lblUzunluk.Name = "lblUzunluk"
        Me.lblUzunluk.Size = New System.Drawing.Size(56, 20)
        Me.lblUzunluk.TabIndex = 88
        Me.lblUzunluk.Text = "Uzunluk"
        Me.lblUzunluk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUzunluk
        '
        Me.txtUzunluk.AllowNegative = True
        Me.txtUzunluk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUzunluk.Location = New System.Drawing.Point(100, 298)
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
        'cbVeriTipi
        '
        Me.cbVeriTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVeriTipi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbVeriTipi.Location = New System.Drawing.Point(100, 248)
        Me.cbVeriTipi.Name = "cbVeriTipi"
        Me.cbVeriTipi.Size = New System.Drawing.Size(163, 23)
        Me.cbVeriTipi.TabIndex = 89
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightGray
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(41, 248)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 20)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Veri Tipi"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFormatTipi
        '
        Me.cbFormatTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFormatTipi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFormatTipi.Location = New System.Drawing.Point(100, 273)
        Me.cbFormatTipi.Name = "cbFormatTipi"
        Me.cbFormatTipi.Size = New System.Drawing.Size(163, 23)
        Me.cbFormatTipi.TabIndex = 91
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightGray
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(41, 273)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Formatı"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAyirac
        '
        Me.txtAyirac.Location = New System.Drawing.Point(100, 401)
        Me.txtAyirac.MaxLength = 1
        Me.txtAyirac.Name = "txtAyirac"
        Me.txtAyirac.Size = New System.Drawing.Size(18, 20)
        Me.txtAyirac.TabIndex = 93
        Me.txtAyirac.Text = "."
        Me.txtAyirac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightGray
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 401)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 20)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Küsürat Ayıracı"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKolonAdi
        '
        Me.txtKolonAdi.Location = New System.Drawing.Point(100, 209)
        Me.txtKolonAdi.Name = "txtKolonAdi"
        Me.txtKolonAdi.Size = New System.Drawing.Size(163, 20)
        Me.txtKolonAdi.TabIndex = 95
        Me.txtKolonAdi.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 337)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 20)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Boş Alanlar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBosluk
        '
        Me.txtBosluk.Location = New System.Drawing.Point(100, 337)
        Me.txtBosluk.MaxLength = 1
        Me.txtBosluk.Name = "txtBosluk"
        Me.txtBosluk.Size = New System.Drawing.Size(22, 20)
        Me.txtBosluk.TabIndex = 96
        Me.txtBosluk.Text = "0"
        Me.txtBosluk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbBoslukYeri
        '
        Me.cbBoslukYeri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBoslukYeri.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbBoslukYeri.Location = New System.Drawing.Point(100, 359)
        Me.cbBoslukYeri.Name = "cbBoslukYeri"
        Me.cbBoslukYeri.Size = New System.Drawing.Size(77, 23)
        Me.cbBoslukYeri.TabIndex = 98
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightGray
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 359)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "Boş Alan Yeri"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvSablon
        '
        Me.lvSablon.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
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
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Label12.BackColor = System.Drawing.Color.LightGray
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(264, 370)
        Me.Label12.TabIndex = 103
        '
        'btnCikar
        '
        Me.btnCikar.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnCikar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCikar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikar.Location = New System.Drawing.Point(192, 456)
        Me.btnCikar.Name = "btnCikar"
        Me.btnCikar.Size = New System.Drawing.Size(60, 24)
        Me.btnCikar.TabIndex = 105
        Me.btnCikar.TabStop = False
        Me.btnCikar.Text = "Çıkar <<"
        '
        'btnEkle
        '
        Me.btnEkle.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.Location = New System.Drawing.Point(108, 456)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(60, 24)
        Me.btnEkle.TabIndex = 104
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "Ekle >>"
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
        Me.cbSablonRef.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(296, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 19)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Şablon"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbKolonYeriRef
        '
        Me.cbKolonYeriRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKolonYeriRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbKolonYeriRef.Location = New System.Drawing.Point(104, 130)
        Me.cbKolonYeriRef.Name = "cbKolonYeriRef"
        Me.cbKolonYeriRef.Size = New System.Drawing.Size(91, 22)
        Me.cbKolonYeriRef.TabIndex = 109
        Me.cbKolonYeriRef.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(41, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 20)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Alan Yeri"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbKolonAdi
        '
        Me.cbKolonAdi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKolonAdi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbKolonAdi.Location = New System.Drawing.Point(104, 154)
        Me.cbKolonAdi.Name = "cbKolonAdi"
        Me.cbKolonAdi.Size = New System.Drawing.Size(160, 22)
        Me.cbKolonAdi.TabIndex = 107
        Me.cbKolonAdi.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Silver
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Kolon Adı"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Silver
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(264, 73)
        Me.Label13.TabIndex = 111
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 448)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(264, 41)
        Me.Label14.TabIndex = 112
        '
        'btnYeniKolon
        '
        Me.btnYeniKolon.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnYeniKolon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYeniKolon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeniKolon.Location = New System.Drawing.Point(24, 456)
        Me.btnYeniKolon.Name = "btnYeniKolon"
        Me.btnYeniKolon.Size = New System.Drawing.Size(60, 24)
        Me.btnYeniKolon.TabIndex = 113
        Me.btnYeniKolon.TabStop = False
        Me.btnYeniKolon.Text = "Yeni"
        '
        'frmSablonExp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(792, 557)
        Me.Controls.Add(Me.btnYeniKolon)
        Me.Controls.Add(Me.btnCikar)
        Me.Controls.Add(Me.btnEkle)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cbKolonYeriRef)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbKolonAdi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lvSablon)
        Me.Controls.Add(Me.cbBoslukYeri)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtBosluk)
        Me.Controls.Add(Me.txtKolonAdi)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAyirac)
        Me.Controls.Add(Me.cbFormatTipi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbVeriTipi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblUzunluk)
        Me.Controls.Add(Me.txtUzunluk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSablonExp"
        Me.Text = "Şablon Tanınmlama"
        Me.Panel3.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbAyirac.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
