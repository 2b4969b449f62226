<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdemeDetaylar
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOdemeDetaylar))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnDetay = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lvOdeme = New System.Windows.Forms.ListView
        Me.chOdemeRef = New System.Windows.Forms.ColumnHeader
        Me.chOdemeDetayRef = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTarih = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.chBankaAd = New System.Windows.Forms.ColumnHeader
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader
        Me.chHesap = New System.Windows.Forms.ColumnHeader
        Me.chDovizAd = New System.Windows.Forms.ColumnHeader
        Me.chSilindiAd2Dty = New System.Windows.Forms.ColumnHeader
        Me.chOnayDurumAd = New System.Windows.Forms.ColumnHeader
        Me.chOnaySvySonHrk = New System.Windows.Forms.ColumnHeader
        Me.chSilindiAd2Odm = New System.Windows.Forms.ColumnHeader
        Me.chOnayDurumAdOdm = New System.Windows.Forms.ColumnHeader
        Me.chAkibetAd = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtOdemeRef = New System.Windows.Forms.TextBox
        Me.dtOdemeTarih1 = New System.Windows.Forms.DateTimePicker
        Me.txtSaticiCode = New System.Windows.Forms.TextBox
        Me.btnAraUnvan = New System.Windows.Forms.Button
        Me.btnAraCode = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtUnvan = New System.Windows.Forms.TextBox
        Me.dtOdemeTarih2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAra = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbOnay = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnDetay)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 514)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 52)
        Me.Panel2.TabIndex = 54
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDetay.Enabled = False
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.Black
        Me.btnDetay.Location = New System.Drawing.Point(688, 15)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 10
        Me.btnDetay.TabStop = False
        Me.btnDetay.Text = "&Detay"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(776, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 11
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.LeftToRight, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.Controls.Add(Me.Label4)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(880, 25)
        Me.BlendPanel2.TabIndex = 102
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(880, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ödeme Sorguları"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvOdeme
        '
        Me.lvOdeme.BackColor = System.Drawing.Color.White
        Me.lvOdeme.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOdemeRef, Me.chOdemeDetayRef, Me.chOdemeTarih, Me.chSaticiCode, Me.chUnvan, Me.chTutar, Me.chBankaAd, Me.chSubeAd, Me.chHesap, Me.chDovizAd, Me.chSilindiAd2Dty, Me.chOnayDurumAd, Me.chOnaySvySonHrk, Me.chSilindiAd2Odm, Me.chOnayDurumAdOdm, Me.chAkibetAd})
        Me.lvOdeme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(0, 112)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(880, 402)
        Me.lvOdeme.TabIndex = 9
        Me.lvOdeme.TabStop = False
        Me.lvOdeme.View = System.Windows.Forms.View.Details
        '
        'chOdemeRef
        '
        Me.chOdemeRef.Text = "Ödeme No"
        Me.chOdemeRef.Width = 65
        '
        'chOdemeDetayRef
        '
        Me.chOdemeDetayRef.Text = "Detay Ref"
        Me.chOdemeDetayRef.Width = 0
        '
        'chOdemeTarih
        '
        Me.chOdemeTarih.Text = "Tarih"
        Me.chOdemeTarih.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chOdemeTarih.Width = 70
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 90
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvanı"
        Me.chUnvan.Width = 150
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutar.Width = 100
        '
        'chBankaAd
        '
        Me.chBankaAd.Text = "Banka"
        Me.chBankaAd.Width = 120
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
        'chSilindiAd2Dty
        '
        Me.chSilindiAd2Dty.Text = "İptal"
        Me.chSilindiAd2Dty.Width = 70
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
        'chSilindiAd2Odm
        '
        Me.chSilindiAd2Odm.Text = "İptal Ödeme"
        Me.chSilindiAd2Odm.Width = 80
        '
        'chOnayDurumAdOdm
        '
        Me.chOnayDurumAdOdm.Text = "Onay Durum Ödeme"
        Me.chOnayDurumAdOdm.Width = 120
        '
        'chAkibetAd
        '
        Me.chAkibetAd.Text = "Akibet"
        Me.chAkibetAd.Width = 250
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtOdemeRef)
        Me.Panel1.Controls.Add(Me.dtOdemeTarih1)
        Me.Panel1.Controls.Add(Me.txtSaticiCode)
        Me.Panel1.Controls.Add(Me.btnAraUnvan)
        Me.Panel1.Controls.Add(Me.btnAraCode)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtUnvan)
        Me.Panel1.Controls.Add(Me.dtOdemeTarih2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cbOnay)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(880, 87)
        Me.Panel1.TabIndex = 104
        '
        'txtOdemeRef
        '
        Me.txtOdemeRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOdemeRef.Location = New System.Drawing.Point(118, 9)
        Me.txtOdemeRef.Name = "txtOdemeRef"
        Me.txtOdemeRef.Size = New System.Drawing.Size(59, 20)
        Me.txtOdemeRef.TabIndex = 0
        Me.txtOdemeRef.Text = ""
        '
        'dtOdemeTarih1
        '
        Me.dtOdemeTarih1.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih1.Location = New System.Drawing.Point(118, 31)
        Me.dtOdemeTarih1.Name = "dtOdemeTarih1"
        Me.dtOdemeTarih1.ShowCheckBox = True
        Me.dtOdemeTarih1.Size = New System.Drawing.Size(122, 20)
        Me.dtOdemeTarih1.TabIndex = 1
        Me.dtOdemeTarih1.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'txtSaticiCode
        '
        Me.txtSaticiCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiCode.Location = New System.Drawing.Point(118, 53)
        Me.txtSaticiCode.Name = "txtSaticiCode"
        Me.txtSaticiCode.Size = New System.Drawing.Size(122, 20)
        Me.txtSaticiCode.TabIndex = 3
        Me.txtSaticiCode.Text = ""
        '
        'btnAraUnvan
        '
        Me.btnAraUnvan.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAraUnvan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAraUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAraUnvan.Location = New System.Drawing.Point(412, 54)
        Me.btnAraUnvan.Name = "btnAraUnvan"
        Me.btnAraUnvan.Size = New System.Drawing.Size(30, 19)
        Me.btnAraUnvan.TabIndex = 6
        Me.btnAraUnvan.TabStop = False
        Me.btnAraUnvan.Text = "Ara"
        '
        'btnAraCode
        '
        Me.btnAraCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAraCode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAraCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAraCode.Location = New System.Drawing.Point(242, 54)
        Me.btnAraCode.Name = "btnAraCode"
        Me.btnAraCode.Size = New System.Drawing.Size(30, 19)
        Me.btnAraCode.TabIndex = 4
        Me.btnAraCode.TabStop = False
        Me.btnAraCode.Text = "Ara"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(11, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 17)
        Me.Label6.TabIndex = 278
        Me.Label6.Text = "Satıcı Kodu / Ünvanı"
        '
        'txtUnvan
        '
        Me.txtUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUnvan.Location = New System.Drawing.Point(285, 53)
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Size = New System.Drawing.Size(124, 20)
        Me.txtUnvan.TabIndex = 5
        Me.txtUnvan.Text = ""
        '
        'dtOdemeTarih2
        '
        Me.dtOdemeTarih2.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih2.Location = New System.Drawing.Point(285, 30)
        Me.dtOdemeTarih2.Name = "dtOdemeTarih2"
        Me.dtOdemeTarih2.ShowCheckBox = True
        Me.dtOdemeTarih2.Size = New System.Drawing.Size(124, 20)
        Me.dtOdemeTarih2.TabIndex = 2
        Me.dtOdemeTarih2.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 17)
        Me.Label2.TabIndex = 277
        Me.Label2.Text = "Ödeme Tarih Aralığı"
        '
        'btnAra
        '
        Me.btnAra.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.Black
        Me.btnAra.Location = New System.Drawing.Point(785, 41)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(75, 32)
        Me.btnAra.TabIndex = 8
        Me.btnAra.Text = "&Ara"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(475, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 17)
        Me.Label5.TabIndex = 276
        Me.Label5.Text = "Onay Durumu"
        '
        'cbOnay
        '
        Me.cbOnay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnay.Location = New System.Drawing.Point(475, 51)
        Me.cbOnay.Name = "cbOnay"
        Me.cbOnay.Size = New System.Drawing.Size(111, 22)
        Me.cbOnay.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 275
        Me.Label1.Text = "Ödeme No"
        '
        'frmOdemeDetaylar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(880, 566)
        Me.Controls.Add(Me.lvOdeme)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdemeDetaylar"
        Me.Text = "Ödeme Sorguları Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents chOdemeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeTarih As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayDurumAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeDetayRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindiAd2Dty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySvySonHrk As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindiAd2Odm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayDurumAdOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtOdemeRef As System.Windows.Forms.TextBox
    Friend WithEvents dtOdemeTarih1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSaticiCode As System.Windows.Forms.TextBox
    Friend WithEvents btnAraUnvan As System.Windows.Forms.Button
    Friend WithEvents btnAraCode As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUnvan As System.Windows.Forms.TextBox
    Friend WithEvents dtOdemeTarih2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbOnay As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chAkibetAd As System.Windows.Forms.ColumnHeader
End Class
