Partial Class frmSaticilar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnTumuSil As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaticilar))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnTumuSil = New System.Windows.Forms.Button()
        Me.lblSaticiExcel = New System.Windows.Forms.LinkLabel()
        Me.btnSil = New System.Windows.Forms.Button()
        Me.btnDetay = New System.Windows.Forms.Button()
        Me.btnYeni = New System.Windows.Forms.Button()
        Me.btnCikis = New System.Windows.Forms.Button()
        Me.lvSatici = New System.Windows.Forms.ListView()
        Me.chSaticiRef = New System.Windows.Forms.ColumnHeader()
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader()
        Me.chUnvan = New System.Windows.Forms.ColumnHeader()
        Me.chSaticiGrupAd = New System.Windows.Forms.ColumnHeader()
        Me.chBankaAd = New System.Windows.Forms.ColumnHeader()
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader()
        Me.chHesap = New System.Windows.Forms.ColumnHeader()
        Me.chDovizAd = New System.Windows.Forms.ColumnHeader()
        Me.chSehirAd = New System.Windows.Forms.ColumnHeader()
        Me.chSilindi = New System.Windows.Forms.ColumnHeader()
        Me.chOnayDurumAd = New System.Windows.Forms.ColumnHeader()
        Me.chOnaySvySonHrk = New System.Windows.Forms.ColumnHeader()
        Me.BlendPanel1 = New VbPowerPack.BlendPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbOdemeTipi = New System.Windows.Forms.ComboBox()
        Me.cbSaticiGrup = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSaticiCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUnvan = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbOnay = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbSehir = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnAra = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.BtnTumuSil)
        Me.Panel2.Controls.Add(Me.lblSaticiExcel)
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnDetay)
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 536)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(861, 52)
        Me.Panel2.TabIndex = 52
        '
        'BtnTumuSil
        '
        Me.BtnTumuSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BtnTumuSil.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnTumuSil.Enabled = False
        Me.BtnTumuSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnTumuSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnTumuSil.ForeColor = System.Drawing.Color.Black
        Me.BtnTumuSil.Location = New System.Drawing.Point(631, 15)
        Me.BtnTumuSil.Name = "BtnTumuSil"
        Me.BtnTumuSil.Size = New System.Drawing.Size(107, 25)
        Me.BtnTumuSil.TabIndex = 304
        Me.BtnTumuSil.TabStop = False
        Me.BtnTumuSil.Text = "&Tümünü Sil"
        Me.BtnTumuSil.UseVisualStyleBackColor = False
        '
        'lblSaticiExcel
        '
        Me.lblSaticiExcel.BackColor = System.Drawing.Color.Transparent
        Me.lblSaticiExcel.Image = CType(resources.GetObject("lblSaticiExcel.Image"), System.Drawing.Image)
        Me.lblSaticiExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSaticiExcel.Location = New System.Drawing.Point(16, 16)
        Me.lblSaticiExcel.Name = "lblSaticiExcel"
        Me.lblSaticiExcel.Size = New System.Drawing.Size(232, 20)
        Me.lblSaticiExcel.TabIndex = 303
        Me.lblSaticiExcel.TabStop = True
        Me.lblSaticiExcel.Text = "Aktif Satıcı/Hesap bilgilerini Excel' e aktar"
        Me.lblSaticiExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(542, 15)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 10
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "&Sil"
        Me.btnSil.UseVisualStyleBackColor = False
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDetay.Enabled = False
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.Black
        Me.btnDetay.Location = New System.Drawing.Point(452, 15)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 9
        Me.btnDetay.TabStop = False
        Me.btnDetay.Text = "&Detay"
        Me.btnDetay.UseVisualStyleBackColor = False
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(362, 15)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 8
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni"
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
        Me.btnCikis.Location = New System.Drawing.Point(757, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 11
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'lvSatici
        '
        Me.lvSatici.BackColor = System.Drawing.Color.White
        Me.lvSatici.CheckBoxes = True
        Me.lvSatici.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiRef, Me.chSaticiCode, Me.chUnvan, Me.chSaticiGrupAd, Me.chBankaAd, Me.chSubeAd, Me.chHesap, Me.chDovizAd, Me.chSehirAd, Me.chSilindi, Me.chOnayDurumAd, Me.chOnaySvySonHrk})
        Me.lvSatici.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSatici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSatici.FullRowSelect = True
        Me.lvSatici.GridLines = True
        Me.lvSatici.HideSelection = False
        Me.lvSatici.Location = New System.Drawing.Point(0, 97)
        Me.lvSatici.MultiSelect = False
        Me.lvSatici.Name = "lvSatici"
        Me.lvSatici.Size = New System.Drawing.Size(861, 439)
        Me.lvSatici.TabIndex = 7
        Me.lvSatici.TabStop = False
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
        Me.chSaticiCode.Width = 80
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvan"
        Me.chUnvan.Width = 180
        '
        'chSaticiGrupAd
        '
        Me.chSaticiGrupAd.Text = "Grup Adı"
        Me.chSaticiGrupAd.Width = 90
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
        'chHesap
        '
        Me.chHesap.Text = "Hesap / IBAN"
        Me.chHesap.Width = 170
        '
        'chDovizAd
        '
        Me.chDovizAd.Text = "Para Birimi"
        Me.chDovizAd.Width = 65
        '
        'chSehirAd
        '
        Me.chSehirAd.Text = "Şehir"
        Me.chSehirAd.Width = 90
        '
        'chSilindi
        '
        Me.chSilindi.Text = "İptal"
        '
        'chOnayDurumAd
        '
        Me.chOnayDurumAd.Text = "Onay Durum"
        Me.chOnayDurumAd.Width = 0
        '
        'chOnaySvySonHrk
        '
        Me.chOnaySvySonHrk.Text = "Onay Durum"
        Me.chOnaySvySonHrk.Width = 120
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(861, 25)
        Me.BlendPanel1.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(857, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Satıcılar"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cbOdemeTipi)
        Me.Panel1.Controls.Add(Me.cbSaticiGrup)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSaticiCode)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtUnvan)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cbOnay)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cbSehir)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(861, 72)
        Me.Panel1.TabIndex = 56
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(464, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 15)
        Me.Label6.TabIndex = 97
        Me.Label6.Text = "Ödeme Tipi"
        '
        'cbOdemeTipi
        '
        Me.cbOdemeTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOdemeTipi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOdemeTipi.Location = New System.Drawing.Point(538, 12)
        Me.cbOdemeTipi.Name = "cbOdemeTipi"
        Me.cbOdemeTipi.Size = New System.Drawing.Size(144, 22)
        Me.cbOdemeTipi.TabIndex = 4
        '
        'cbSaticiGrup
        '
        Me.cbSaticiGrup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSaticiGrup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSaticiGrup.Location = New System.Drawing.Point(320, 35)
        Me.cbSaticiGrup.Name = "cbSaticiGrup"
        Me.cbSaticiGrup.Size = New System.Drawing.Size(119, 22)
        Me.cbSaticiGrup.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(244, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 17)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "Grup"
        '
        'txtSaticiCode
        '
        Me.txtSaticiCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiCode.Location = New System.Drawing.Point(75, 12)
        Me.txtSaticiCode.Name = "txtSaticiCode"
        Me.txtSaticiCode.Size = New System.Drawing.Size(131, 20)
        Me.txtSaticiCode.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Satıcı Kodu"
        '
        'txtUnvan
        '
        Me.txtUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUnvan.Location = New System.Drawing.Point(75, 33)
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Size = New System.Drawing.Size(131, 20)
        Me.txtUnvan.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 17)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Ünvan"
        '
        'cbOnay
        '
        Me.cbOnay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnay.Location = New System.Drawing.Point(320, 12)
        Me.cbOnay.Name = "cbOnay"
        Me.cbOnay.Size = New System.Drawing.Size(119, 22)
        Me.cbOnay.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(244, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 17)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Onay Durumu"
        '
        'cbSehir
        '
        Me.cbSehir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehir.Location = New System.Drawing.Point(538, 35)
        Me.cbSehir.Name = "cbSehir"
        Me.cbSehir.Size = New System.Drawing.Size(144, 22)
        Me.cbSehir.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(464, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Şehir"
        '
        'btnAra
        '
        Me.btnAra.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.DarkRed
        Me.btnAra.Location = New System.Drawing.Point(774, 25)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(75, 32)
        Me.btnAra.TabIndex = 6
        Me.btnAra.Text = "&Ara"
        Me.btnAra.UseVisualStyleBackColor = False
        '
        'frmSaticilar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(861, 588)
        Me.Controls.Add(Me.lvSatici)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaticilar"
        Me.Text = "Satıcı Listeleme Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents chSaticiRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayDurumAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindi As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents lvSatici As System.Windows.Forms.ListView
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chSaticiGrupAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSehirAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySvySonHrk As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbSaticiGrup As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSaticiCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUnvan As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbOnay As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbSehir As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbOdemeTipi As System.Windows.Forms.ComboBox
    Friend WithEvents lblSaticiExcel As System.Windows.Forms.LinkLabel
End Class
