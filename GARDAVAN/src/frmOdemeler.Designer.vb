<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdemeler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents chOnayDurumAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeTarih As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAdet As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDosyaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chSilindiAd2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySvySonHrk As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnListe As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtOdemeTarih2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtOdemeTarih1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbOnay As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOdemeRef As System.Windows.Forms.TextBox
    Friend WithEvents AxCrystalReport1 As AxCrystal.AxCrystalReport
    Friend WithEvents chAciklama As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnKopyala As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOdemeler))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKopyala = New System.Windows.Forms.Button
        Me.btnListe = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnDetay = New System.Windows.Forms.Button
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.lvOdeme = New System.Windows.Forms.ListView
        Me.chOdemeRef = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTarih = New System.Windows.Forms.ColumnHeader
        Me.chAdet = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.chSilindiAd2 = New System.Windows.Forms.ColumnHeader
        Me.chOnayDurumAd = New System.Windows.Forms.ColumnHeader
        Me.chOnaySvySonHrk = New System.Windows.Forms.ColumnHeader
        Me.chAciklama = New System.Windows.Forms.ColumnHeader
        Me.chDosyaAd = New System.Windows.Forms.ColumnHeader
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtOdemeTarih2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtOdemeTarih1 = New System.Windows.Forms.DateTimePicker
        Me.btnAra = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbOnay = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOdemeRef = New System.Windows.Forms.TextBox
        Me.AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Me.Panel2.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKopyala)
        Me.Panel2.Controls.Add(Me.btnListe)
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnDetay)
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 474)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(720, 52)
        Me.Panel2.TabIndex = 53
        '
        'btnKopyala
        '
        Me.btnKopyala.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKopyala.BackColor = System.Drawing.Color.OrangeRed
        Me.btnKopyala.Enabled = False
        Me.btnKopyala.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKopyala.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKopyala.ForeColor = System.Drawing.Color.White
        Me.btnKopyala.Location = New System.Drawing.Point(353, 15)
        Me.btnKopyala.Name = "btnKopyala"
        Me.btnKopyala.Size = New System.Drawing.Size(75, 25)
        Me.btnKopyala.TabIndex = 8
        Me.btnKopyala.TabStop = False
        Me.btnKopyala.Text = "Kopyala"
        '
        'btnListe
        '
        Me.btnListe.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnListe.BackColor = System.Drawing.Color.OrangeRed
        Me.btnListe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnListe.ForeColor = System.Drawing.Color.White
        Me.btnListe.Location = New System.Drawing.Point(16, 15)
        Me.btnListe.Name = "btnListe"
        Me.btnListe.Size = New System.Drawing.Size(75, 25)
        Me.btnListe.TabIndex = 7
        Me.btnListe.TabStop = False
        Me.btnListe.Text = "&Liste"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.White
        Me.btnSil.Location = New System.Drawing.Point(529, 15)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 6
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "&Sil"
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnDetay.Enabled = False
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.White
        Me.btnDetay.Location = New System.Drawing.Point(441, 15)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 5
        Me.btnDetay.TabStop = False
        Me.btnDetay.Text = "&Detay"
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.OrangeRed
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.White
        Me.btnYeni.Location = New System.Drawing.Point(265, 15)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 4
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCikis.Location = New System.Drawing.Point(617, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'lvOdeme
        '
        Me.lvOdeme.BackColor = System.Drawing.Color.White
        Me.lvOdeme.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOdemeRef, Me.chOdemeTarih, Me.chAdet, Me.chTutar, Me.chSilindiAd2, Me.chOnayDurumAd, Me.chOnaySvySonHrk, Me.chAciklama, Me.chDosyaAd})
        Me.lvOdeme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(0, 96)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(720, 378)
        Me.lvOdeme.TabIndex = 55
        Me.lvOdeme.TabStop = False
        Me.lvOdeme.View = System.Windows.Forms.View.Details
        '
        'chOdemeRef
        '
        Me.chOdemeRef.Text = "Ödeme No"
        Me.chOdemeRef.Width = 70
        '
        'chOdemeTarih
        '
        Me.chOdemeTarih.Text = "Tarih"
        Me.chOdemeTarih.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOdemeTarih.Width = 80
        '
        'chAdet
        '
        Me.chAdet.Text = "Adet"
        Me.chAdet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chAdet.Width = 80
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutar.Width = 120
        '
        'chSilindiAd2
        '
        Me.chSilindiAd2.Text = "İptal"
        Me.chSilindiAd2.Width = 55
        '
        'chOnayDurumAd
        '
        Me.chOnayDurumAd.Text = "Onay Durum"
        Me.chOnayDurumAd.Width = 0
        '
        'chOnaySvySonHrk
        '
        Me.chOnaySvySonHrk.Text = "Onay Durum"
        Me.chOnaySvySonHrk.Width = 110
        '
        'chAciklama
        '
        Me.chAciklama.Text = "Açıklama"
        Me.chAciklama.Width = 120
        '
        'chDosyaAd
        '
        Me.chDosyaAd.Text = "Dosya Adı"
        Me.chDosyaAd.Width = 250
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(CType(1, VbPowerPack.BlendStyle), System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel2.Controls.Add(Me.Label4)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(720, 25)
        Me.BlendPanel2.TabIndex = 101
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(716, 21)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Ödemeler"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.dtOdemeTarih2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtOdemeTarih1)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cbOnay)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtOdemeRef)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 71)
        Me.Panel1.TabIndex = 266
        '
        'dtOdemeTarih2
        '
        Me.dtOdemeTarih2.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih2.Location = New System.Drawing.Point(243, 34)
        Me.dtOdemeTarih2.Name = "dtOdemeTarih2"
        Me.dtOdemeTarih2.ShowCheckBox = True
        Me.dtOdemeTarih2.Size = New System.Drawing.Size(123, 20)
        Me.dtOdemeTarih2.TabIndex = 98
        Me.dtOdemeTarih2.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Ödeme Tarihi"
        '
        'dtOdemeTarih1
        '
        Me.dtOdemeTarih1.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih1.Location = New System.Drawing.Point(112, 34)
        Me.dtOdemeTarih1.Name = "dtOdemeTarih1"
        Me.dtOdemeTarih1.ShowCheckBox = True
        Me.dtOdemeTarih1.Size = New System.Drawing.Size(123, 20)
        Me.dtOdemeTarih1.TabIndex = 97
        Me.dtOdemeTarih1.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'btnAra
        '
        Me.btnAra.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.DarkRed
        Me.btnAra.Location = New System.Drawing.Point(617, 23)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(75, 32)
        Me.btnAra.TabIndex = 100
        Me.btnAra.Text = "&Ara"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(411, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 17)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Onay Durumu"
        '
        'cbOnay
        '
        Me.cbOnay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnay.Location = New System.Drawing.Point(411, 34)
        Me.cbOnay.Name = "cbOnay"
        Me.cbOnay.Size = New System.Drawing.Size(111, 22)
        Me.cbOnay.TabIndex = 99
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(25, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Ödeme No"
        '
        'txtOdemeRef
        '
        Me.txtOdemeRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOdemeRef.Location = New System.Drawing.Point(112, 11)
        Me.txtOdemeRef.Name = "txtOdemeRef"
        Me.txtOdemeRef.Size = New System.Drawing.Size(59, 20)
        Me.txtOdemeRef.TabIndex = 96
        Me.txtOdemeRef.Text = ""
        '
        'AxCrystalReport1
        '
        Me.AxCrystalReport1.Enabled = True
        Me.AxCrystalReport1.Location = New System.Drawing.Point(408, 200)
        Me.AxCrystalReport1.Name = "AxCrystalReport1"
        Me.AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        Me.AxCrystalReport1.TabIndex = 267
        '
        'frmOdemeler
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(720, 526)
        Me.Controls.Add(Me.AxCrystalReport1)
        Me.Controls.Add(Me.lvOdeme)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdemeler"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ödeme Listeleme Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
