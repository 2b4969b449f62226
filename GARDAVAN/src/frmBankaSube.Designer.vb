<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankaSube
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBankaSube))
        Me.lvBanka = New System.Windows.Forms.ListView
        Me.chBankaKod = New System.Windows.Forms.ColumnHeader
        Me.chBankaAd = New System.Windows.Forms.ColumnHeader
        Me.chSilindi = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnCikis = New System.Windows.Forms.Button
        Me.lvSube = New System.Windows.Forms.ListView
        Me.chBankaKodSb = New System.Windows.Forms.ColumnHeader
        Me.chSubeKod = New System.Windows.Forms.ColumnHeader
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader
        Me.chSehirKod = New System.Windows.Forms.ColumnHeader
        Me.chSilindiSb = New System.Windows.Forms.ColumnHeader
        Me.chSehirAd = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnYukle = New System.Windows.Forms.Button
        Me.btnDosyaSec = New System.Windows.Forms.Button
        Me.txtDosyaAd = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbSehirKod = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSubeAd = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSubeKod = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBankaAdSb = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBankaKodSb = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBankaAd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBankaKod = New System.Windows.Forms.TextBox
        Me.btnSilSb = New System.Windows.Forms.Button
        Me.btnKaydetSb = New System.Windows.Forms.Button
        Me.btnTemizleSb = New System.Windows.Forms.Button
        Me.btnSilBnk = New System.Windows.Forms.Button
        Me.btnKaydetBnk = New System.Windows.Forms.Button
        Me.btnTemizleBnk = New System.Windows.Forms.Button
        Me.lblSubeFrame = New System.Windows.Forms.Label
        Me.lblBankaFrame = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblSayBanka = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSaySube = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvBanka
        '
        Me.lvBanka.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvBanka.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chBankaKod, Me.chBankaAd, Me.chSilindi})
        Me.lvBanka.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvBanka.FullRowSelect = True
        Me.lvBanka.HideSelection = False
        Me.lvBanka.Location = New System.Drawing.Point(0, 64)
        Me.lvBanka.MultiSelect = False
        Me.lvBanka.Name = "lvBanka"
        Me.lvBanka.Size = New System.Drawing.Size(283, 306)
        Me.lvBanka.TabIndex = 0
        Me.lvBanka.View = System.Windows.Forms.View.Details
        '
        'chBankaKod
        '
        Me.chBankaKod.Text = "Banka Kodu"
        Me.chBankaKod.Width = 75
        '
        'chBankaAd
        '
        Me.chBankaAd.Text = "Banka Adı"
        Me.chBankaAd.Width = 180
        '
        'chSilindi
        '
        Me.chSilindi.Text = "Silindi"
        Me.chSilindi.Width = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 538)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(824, 52)
        Me.Panel2.TabIndex = 55
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(720, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'lvSube
        '
        Me.lvSube.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSube.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chBankaKodSb, Me.chSubeKod, Me.chSubeAd, Me.chSehirKod, Me.chSilindiSb, Me.chSehirAd})
        Me.lvSube.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvSube.FullRowSelect = True
        Me.lvSube.HideSelection = False
        Me.lvSube.Location = New System.Drawing.Point(284, 64)
        Me.lvSube.MultiSelect = False
        Me.lvSube.Name = "lvSube"
        Me.lvSube.Size = New System.Drawing.Size(540, 306)
        Me.lvSube.TabIndex = 57
        Me.lvSube.View = System.Windows.Forms.View.Details
        '
        'chBankaKodSb
        '
        Me.chBankaKodSb.Text = "Banka Kodu"
        Me.chBankaKodSb.Width = 0
        '
        'chSubeKod
        '
        Me.chSubeKod.Text = "Şube Kodu"
        Me.chSubeKod.Width = 65
        '
        'chSubeAd
        '
        Me.chSubeAd.Text = "Şube Adı"
        Me.chSubeAd.Width = 280
        '
        'chSehirKod
        '
        Me.chSehirKod.Text = "Şehir"
        Me.chSehirKod.Width = 0
        '
        'chSilindiSb
        '
        Me.chSilindiSb.Text = "Silindi"
        Me.chSilindiSb.Width = 0
        '
        'chSehirAd
        '
        Me.chSehirAd.Text = "Şehir"
        Me.chSehirAd.Width = 95
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnYukle)
        Me.Panel1.Controls.Add(Me.btnDosyaSec)
        Me.Panel1.Controls.Add(Me.txtDosyaAd)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cbSehirKod)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtSubeAd)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtSubeKod)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtBankaAdSb)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtBankaKodSb)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtBankaAd)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtBankaKod)
        Me.Panel1.Controls.Add(Me.btnSilSb)
        Me.Panel1.Controls.Add(Me.btnKaydetSb)
        Me.Panel1.Controls.Add(Me.btnTemizleSb)
        Me.Panel1.Controls.Add(Me.btnSilBnk)
        Me.Panel1.Controls.Add(Me.btnKaydetBnk)
        Me.Panel1.Controls.Add(Me.btnTemizleBnk)
        Me.Panel1.Controls.Add(Me.lblSubeFrame)
        Me.Panel1.Controls.Add(Me.lblBankaFrame)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(824, 168)
        Me.Panel1.TabIndex = 60
        '
        'btnYukle
        '
        Me.btnYukle.Enabled = False
        Me.btnYukle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYukle.Location = New System.Drawing.Point(227, 96)
        Me.btnYukle.Name = "btnYukle"
        Me.btnYukle.Size = New System.Drawing.Size(44, 23)
        Me.btnYukle.TabIndex = 29
        Me.btnYukle.TabStop = False
        Me.btnYukle.Text = "Yükle"
        '
        'btnDosyaSec
        '
        Me.btnDosyaSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDosyaSec.Location = New System.Drawing.Point(197, 100)
        Me.btnDosyaSec.Name = "btnDosyaSec"
        Me.btnDosyaSec.Size = New System.Drawing.Size(22, 18)
        Me.btnDosyaSec.TabIndex = 28
        Me.btnDosyaSec.TabStop = False
        Me.btnDosyaSec.Text = "..."
        Me.btnDosyaSec.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtDosyaAd
        '
        Me.txtDosyaAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtDosyaAd.Location = New System.Drawing.Point(6, 99)
        Me.txtDosyaAd.Name = "txtDosyaAd"
        Me.txtDosyaAd.Size = New System.Drawing.Size(186, 20)
        Me.txtDosyaAd.TabIndex = 27
        Me.txtDosyaAd.TabStop = False
        Me.txtDosyaAd.Text = ""
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(0, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(281, 42)
        Me.Label13.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(328, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Şehir"
        '
        'cbSehirKod
        '
        Me.cbSehirKod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSehirKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSehirKod.Location = New System.Drawing.Point(400, 98)
        Me.cbSehirKod.Name = "cbSehirKod"
        Me.cbSehirKod.Size = New System.Drawing.Size(195, 22)
        Me.cbSehirKod.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(328, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Şube Adı"
        '
        'txtSubeAd
        '
        Me.txtSubeAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeAd.Location = New System.Drawing.Point(400, 77)
        Me.txtSubeAd.MaxLength = 50
        Me.txtSubeAd.Name = "txtSubeAd"
        Me.txtSubeAd.Size = New System.Drawing.Size(195, 20)
        Me.txtSubeAd.TabIndex = 20
        Me.txtSubeAd.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(328, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Şube Kodu"
        '
        'txtSubeKod
        '
        Me.txtSubeKod.Enabled = False
        Me.txtSubeKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeKod.Location = New System.Drawing.Point(400, 56)
        Me.txtSubeKod.MaxLength = 4
        Me.txtSubeKod.Name = "txtSubeKod"
        Me.txtSubeKod.Size = New System.Drawing.Size(64, 20)
        Me.txtSubeKod.TabIndex = 18
        Me.txtSubeKod.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(327, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Banka Adı"
        '
        'txtBankaAdSb
        '
        Me.txtBankaAdSb.Enabled = False
        Me.txtBankaAdSb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBankaAdSb.Location = New System.Drawing.Point(400, 31)
        Me.txtBankaAdSb.MaxLength = 50
        Me.txtBankaAdSb.Name = "txtBankaAdSb"
        Me.txtBankaAdSb.Size = New System.Drawing.Size(195, 20)
        Me.txtBankaAdSb.TabIndex = 16
        Me.txtBankaAdSb.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(327, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Banka Kodu"
        '
        'txtBankaKodSb
        '
        Me.txtBankaKodSb.Enabled = False
        Me.txtBankaKodSb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBankaKodSb.Location = New System.Drawing.Point(400, 10)
        Me.txtBankaKodSb.MaxLength = 4
        Me.txtBankaKodSb.Name = "txtBankaKodSb"
        Me.txtBankaKodSb.Size = New System.Drawing.Size(64, 20)
        Me.txtBankaKodSb.TabIndex = 14
        Me.txtBankaKodSb.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Banka Adı"
        '
        'txtBankaAd
        '
        Me.txtBankaAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBankaAd.Location = New System.Drawing.Point(79, 31)
        Me.txtBankaAd.MaxLength = 50
        Me.txtBankaAd.Name = "txtBankaAd"
        Me.txtBankaAd.Size = New System.Drawing.Size(195, 20)
        Me.txtBankaAd.TabIndex = 12
        Me.txtBankaAd.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Banka Kodu"
        '
        'txtBankaKod
        '
        Me.txtBankaKod.Enabled = False
        Me.txtBankaKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBankaKod.Location = New System.Drawing.Point(79, 10)
        Me.txtBankaKod.MaxLength = 4
        Me.txtBankaKod.Name = "txtBankaKod"
        Me.txtBankaKod.Size = New System.Drawing.Size(64, 20)
        Me.txtBankaKod.TabIndex = 10
        Me.txtBankaKod.Text = ""
        '
        'btnSilSb
        '
        Me.btnSilSb.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSilSb.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSilSb.Enabled = False
        Me.btnSilSb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSilSb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSilSb.ForeColor = System.Drawing.Color.Black
        Me.btnSilSb.Location = New System.Drawing.Point(540, 135)
        Me.btnSilSb.Name = "btnSilSb"
        Me.btnSilSb.Size = New System.Drawing.Size(54, 22)
        Me.btnSilSb.TabIndex = 9
        Me.btnSilSb.TabStop = False
        Me.btnSilSb.Text = "Sil"
        '
        'btnKaydetSb
        '
        Me.btnKaydetSb.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnKaydetSb.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydetSb.Enabled = False
        Me.btnKaydetSb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydetSb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydetSb.ForeColor = System.Drawing.Color.Black
        Me.btnKaydetSb.Location = New System.Drawing.Point(470, 135)
        Me.btnKaydetSb.Name = "btnKaydetSb"
        Me.btnKaydetSb.Size = New System.Drawing.Size(54, 22)
        Me.btnKaydetSb.TabIndex = 8
        Me.btnKaydetSb.TabStop = False
        Me.btnKaydetSb.Text = "Kaydet"
        '
        'btnTemizleSb
        '
        Me.btnTemizleSb.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnTemizleSb.BackColor = System.Drawing.Color.Gainsboro
        Me.btnTemizleSb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTemizleSb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnTemizleSb.ForeColor = System.Drawing.Color.Black
        Me.btnTemizleSb.Location = New System.Drawing.Point(400, 135)
        Me.btnTemizleSb.Name = "btnTemizleSb"
        Me.btnTemizleSb.Size = New System.Drawing.Size(54, 22)
        Me.btnTemizleSb.TabIndex = 7
        Me.btnTemizleSb.TabStop = False
        Me.btnTemizleSb.Text = "Temizle"
        '
        'btnSilBnk
        '
        Me.btnSilBnk.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSilBnk.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSilBnk.Enabled = False
        Me.btnSilBnk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSilBnk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSilBnk.ForeColor = System.Drawing.Color.Black
        Me.btnSilBnk.Location = New System.Drawing.Point(221, 135)
        Me.btnSilBnk.Name = "btnSilBnk"
        Me.btnSilBnk.Size = New System.Drawing.Size(54, 22)
        Me.btnSilBnk.TabIndex = 6
        Me.btnSilBnk.TabStop = False
        Me.btnSilBnk.Text = "Sil"
        '
        'btnKaydetBnk
        '
        Me.btnKaydetBnk.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnKaydetBnk.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydetBnk.Enabled = False
        Me.btnKaydetBnk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydetBnk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydetBnk.ForeColor = System.Drawing.Color.Black
        Me.btnKaydetBnk.Location = New System.Drawing.Point(150, 135)
        Me.btnKaydetBnk.Name = "btnKaydetBnk"
        Me.btnKaydetBnk.Size = New System.Drawing.Size(54, 22)
        Me.btnKaydetBnk.TabIndex = 5
        Me.btnKaydetBnk.TabStop = False
        Me.btnKaydetBnk.Text = "Kaydet"
        '
        'btnTemizleBnk
        '
        Me.btnTemizleBnk.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnTemizleBnk.BackColor = System.Drawing.Color.Gainsboro
        Me.btnTemizleBnk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTemizleBnk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnTemizleBnk.ForeColor = System.Drawing.Color.Black
        Me.btnTemizleBnk.Location = New System.Drawing.Point(79, 135)
        Me.btnTemizleBnk.Name = "btnTemizleBnk"
        Me.btnTemizleBnk.Size = New System.Drawing.Size(54, 22)
        Me.btnTemizleBnk.TabIndex = 4
        Me.btnTemizleBnk.TabStop = False
        Me.btnTemizleBnk.Text = "Temizle"
        '
        'lblSubeFrame
        '
        Me.lblSubeFrame.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubeFrame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeFrame.Location = New System.Drawing.Point(283, -1)
        Me.lblSubeFrame.Name = "lblSubeFrame"
        Me.lblSubeFrame.Size = New System.Drawing.Size(538, 127)
        Me.lblSubeFrame.TabIndex = 1
        '
        'lblBankaFrame
        '
        Me.lblBankaFrame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankaFrame.Location = New System.Drawing.Point(0, -1)
        Me.lblBankaFrame.Name = "lblBankaFrame"
        Me.lblBankaFrame.Size = New System.Drawing.Size(281, 127)
        Me.lblBankaFrame.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(0, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(281, 42)
        Me.Label10.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(283, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(538, 42)
        Me.Label11.TabIndex = 25
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(CType(1, VbPowerPack.BlendStyle), System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel2.Controls.Add(Me.Label12)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(824, 25)
        Me.BlendPanel2.TabIndex = 61
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(820, 21)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Banka / Şube Listesi"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSayBanka
        '
        Me.lblSayBanka.BackColor = System.Drawing.Color.Transparent
        Me.lblSayBanka.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSayBanka.ForeColor = System.Drawing.Color.Black
        Me.lblSayBanka.Location = New System.Drawing.Point(80, 40)
        Me.lblSayBanka.Name = "lblSayBanka"
        Me.lblSayBanka.Size = New System.Drawing.Size(48, 16)
        Me.lblSayBanka.TabIndex = 63
        Me.lblSayBanka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Banka"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSaySube
        '
        Me.lblSaySube.BackColor = System.Drawing.Color.Transparent
        Me.lblSaySube.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaySube.ForeColor = System.Drawing.Color.Black
        Me.lblSaySube.Location = New System.Drawing.Point(376, 40)
        Me.lblSaySube.Name = "lblSaySube"
        Me.lblSaySube.Size = New System.Drawing.Size(48, 16)
        Me.lblSaySube.TabIndex = 65
        Me.lblSaySube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(288, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Şube"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBankaSube
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGray
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(824, 590)
        Me.Controls.Add(Me.lblSaySube)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSayBanka)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lvSube)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lvBanka)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBankaSube"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Banka / Şube Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.BlendPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents chBankaKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindi As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvBanka As System.Windows.Forms.ListView
    Friend WithEvents lvSube As System.Windows.Forms.ListView
    Friend WithEvents chBankaKodSb As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSehirKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindiSb As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSehirAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblBankaFrame As System.Windows.Forms.Label
    Friend WithEvents lblSubeFrame As System.Windows.Forms.Label
    Friend WithEvents btnTemizleBnk As System.Windows.Forms.Button
    Friend WithEvents btnKaydetBnk As System.Windows.Forms.Button
    Friend WithEvents btnSilBnk As System.Windows.Forms.Button
    Friend WithEvents btnSilSb As System.Windows.Forms.Button
    Friend WithEvents btnKaydetSb As System.Windows.Forms.Button
    Friend WithEvents btnTemizleSb As System.Windows.Forms.Button
    Friend WithEvents txtBankaKod As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBankaAd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBankaAdSb As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBankaKodSb As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbSehirKod As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSubeAd As System.Windows.Forms.TextBox
    Friend WithEvents txtSubeKod As System.Windows.Forms.TextBox
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSayBanka As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSaySube As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDosyaAd As System.Windows.Forms.TextBox
    Friend WithEvents btnDosyaSec As System.Windows.Forms.Button
    Friend WithEvents btnYukle As System.Windows.Forms.Button
End Class
