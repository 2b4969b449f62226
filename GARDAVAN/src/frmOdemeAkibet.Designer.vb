<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdemeAkibet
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOdemeAkibet))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnsFtp = New System.Windows.Forms.Button
        Me.btnFtpCagir = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lvOdemeAkibet = New System.Windows.Forms.ListView
        Me.chOdemeRef = New System.Windows.Forms.ColumnHeader
        Me.chOdemeDetayRef = New System.Windows.Forms.ColumnHeader
        Me.chAkibet = New System.Windows.Forms.ColumnHeader
        Me.chSaticiKodu = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chKarsiBankaKodu = New System.Windows.Forms.ColumnHeader
        Me.chBankaAdi = New System.Windows.Forms.ColumnHeader
        Me.chKarsiSubeKodu = New System.Windows.Forms.ColumnHeader
        Me.chSubeAdi = New System.Windows.Forms.ColumnHeader
        Me.chKarsiHesapNo = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.chParaKodu = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnOnizleme = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDosya = New System.Windows.Forms.TextBox
        Me.btnDosya = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblURF = New System.Windows.Forms.Label
        Me.lblOdemeTarih = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnsFtp)
        Me.Panel2.Controls.Add(Me.btnFtpCagir)
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 498)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1136, 52)
        Me.Panel2.TabIndex = 54
        '
        'btnsFtp
        '
        Me.btnsFtp.BackColor = System.Drawing.Color.SteelBlue
        Me.btnsFtp.Enabled = False
        Me.btnsFtp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsFtp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnsFtp.ForeColor = System.Drawing.Color.White
        Me.btnsFtp.Location = New System.Drawing.Point(221, 15)
        Me.btnsFtp.Name = "btnsFtp"
        Me.btnsFtp.Size = New System.Drawing.Size(227, 25)
        Me.btnsFtp.TabIndex = 8
        Me.btnsFtp.TabStop = False
        Me.btnsFtp.Text = "Ödeme Dosyasını Secure FTP ile al"
        '
        'btnFtpCagir
        '
        Me.btnFtpCagir.BackColor = System.Drawing.Color.SteelBlue
        Me.btnFtpCagir.Enabled = False
        Me.btnFtpCagir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFtpCagir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnFtpCagir.ForeColor = System.Drawing.Color.White
        Me.btnFtpCagir.Location = New System.Drawing.Point(10, 15)
        Me.btnFtpCagir.Name = "btnFtpCagir"
        Me.btnFtpCagir.Size = New System.Drawing.Size(192, 25)
        Me.btnFtpCagir.TabIndex = 7
        Me.btnFtpCagir.TabStop = False
        Me.btnFtpCagir.Text = "Ödeme Dosyasını FTP ile al"
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKaydet.BackColor = System.Drawing.Color.SteelBlue
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.White
        Me.btnKaydet.Location = New System.Drawing.Point(942, 15)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 6
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCikis.Location = New System.Drawing.Point(1032, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(1136, 25)
        Me.BlendPanel1.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1132, 21)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Ödeme Akibet"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvOdemeAkibet
        '
        Me.lvOdemeAkibet.BackColor = System.Drawing.Color.White
        Me.lvOdemeAkibet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOdemeRef, Me.chOdemeDetayRef, Me.chAkibet, Me.chSaticiKodu, Me.chUnvan, Me.chKarsiBankaKodu, Me.chBankaAdi, Me.chKarsiSubeKodu, Me.chSubeAdi, Me.chKarsiHesapNo, Me.chTutar, Me.chParaKodu})
        Me.lvOdemeAkibet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdemeAkibet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdemeAkibet.FullRowSelect = True
        Me.lvOdemeAkibet.GridLines = True
        Me.lvOdemeAkibet.Location = New System.Drawing.Point(0, 120)
        Me.lvOdemeAkibet.MultiSelect = False
        Me.lvOdemeAkibet.Name = "lvOdemeAkibet"
        Me.lvOdemeAkibet.Size = New System.Drawing.Size(1136, 378)
        Me.lvOdemeAkibet.TabIndex = 59
        Me.lvOdemeAkibet.TabStop = False
        Me.lvOdemeAkibet.View = System.Windows.Forms.View.Details
        '
        'chOdemeRef
        '
        Me.chOdemeRef.Text = "Ödeme No"
        Me.chOdemeRef.Width = 70
        '
        'chOdemeDetayRef
        '
        Me.chOdemeDetayRef.Text = "Ödeme Detay Ref"
        Me.chOdemeDetayRef.Width = 100
        '
        'chAkibet
        '
        Me.chAkibet.Text = "Akibet"
        Me.chAkibet.Width = 90
        '
        'chSaticiKodu
        '
        Me.chSaticiKodu.Text = "Satıcı Kodu"
        Me.chSaticiKodu.Width = 90
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvanı"
        Me.chUnvan.Width = 125
        '
        'chKarsiBankaKodu
        '
        Me.chKarsiBankaKodu.Text = "Banka Kodu"
        Me.chKarsiBankaKodu.Width = 70
        '
        'chBankaAdi
        '
        Me.chBankaAdi.Text = "Banka Adı"
        Me.chBankaAdi.Width = 125
        '
        'chKarsiSubeKodu
        '
        Me.chKarsiSubeKodu.Text = "Şube Kodu"
        Me.chKarsiSubeKodu.Width = 70
        '
        'chSubeAdi
        '
        Me.chSubeAdi.Text = "Şube Adı"
        Me.chSubeAdi.Width = 125
        '
        'chKarsiHesapNo
        '
        Me.chKarsiHesapNo.Text = "Hesap No"
        Me.chKarsiHesapNo.Width = 80
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutar.Width = 80
        '
        'chParaKodu
        '
        Me.chParaKodu.Text = "Para Kodu"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnOnizleme)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtDosya)
        Me.Panel1.Controls.Add(Me.btnDosya)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1136, 64)
        Me.Panel1.TabIndex = 61
        '
        'btnOnizleme
        '
        Me.btnOnizleme.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnOnizleme.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOnizleme.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOnizleme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnOnizleme.ForeColor = System.Drawing.Color.White
        Me.btnOnizleme.Location = New System.Drawing.Point(1036, 19)
        Me.btnOnizleme.Name = "btnOnizleme"
        Me.btnOnizleme.Size = New System.Drawing.Size(75, 25)
        Me.btnOnizleme.TabIndex = 64
        Me.btnOnizleme.TabStop = False
        Me.btnOnizleme.Text = "Önizleme"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Lütfen Dosya seçiniz"
        '
        'txtDosya
        '
        Me.txtDosya.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDosya.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtDosya.Location = New System.Drawing.Point(10, 24)
        Me.txtDosya.Name = "txtDosya"
        Me.txtDosya.Size = New System.Drawing.Size(944, 20)
        Me.txtDosya.TabIndex = 62
        Me.txtDosya.Text = ""
        '
        'btnDosya
        '
        Me.btnDosya.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.btnDosya.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDosya.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDosya.Location = New System.Drawing.Point(961, 22)
        Me.btnDosya.Name = "btnDosya"
        Me.btnDosya.Size = New System.Drawing.Size(56, 24)
        Me.btnDosya.TabIndex = 61
        Me.btnDosya.Text = "Dosya.."
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblURF)
        Me.Panel3.Controls.Add(Me.lblOdemeTarih)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 89)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1136, 31)
        Me.Panel3.TabIndex = 62
        '
        'lblURF
        '
        Me.lblURF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblURF.Location = New System.Drawing.Point(346, 8)
        Me.lblURF.Name = "lblURF"
        Me.lblURF.Size = New System.Drawing.Size(112, 17)
        Me.lblURF.TabIndex = 3
        '
        'lblOdemeTarih
        '
        Me.lblOdemeTarih.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeTarih.Location = New System.Drawing.Point(96, 8)
        Me.lblOdemeTarih.Name = "lblOdemeTarih"
        Me.lblOdemeTarih.Size = New System.Drawing.Size(112, 17)
        Me.lblOdemeTarih.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(238, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Ürün Referans No"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Ödeme Tarih"
        '
        'frmOdemeAkibet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(1136, 550)
        Me.Controls.Add(Me.lvOdemeAkibet)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdemeAkibet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ödeme Akibet Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOnizleme As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDosya As System.Windows.Forms.TextBox
    Friend WithEvents btnDosya As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvOdemeAkibet As System.Windows.Forms.ListView
    Friend WithEvents chOdemeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeDetayRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKarsiBankaKodu As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAdi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKarsiSubeKodu As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAdi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKarsiHesapNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiKodu As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAkibet As System.Windows.Forms.ColumnHeader
    Friend WithEvents chParaKodu As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblOdemeTarih As System.Windows.Forms.Label
    Friend WithEvents lblURF As System.Windows.Forms.Label
    Friend WithEvents btnFtpCagir As System.Windows.Forms.Button
    Friend WithEvents btnsFtp As System.Windows.Forms.Button
End Class
