Imports CysaRo

Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGonder))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTalimatKapakli = New System.Windows.Forms.LinkLabel
        Me.lblTalimat = New System.Windows.Forms.LinkLabel
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDosyaYarat = New System.Windows.Forms.LinkLabel
        Me.lblDosyaFTP = New System.Windows.Forms.LinkLabel
        Me.lblDosyaEmail = New System.Windows.Forms.LinkLabel
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Me.lblTalimatCari = New System.Windows.Forms.LinkLabel
        Me.lblTalimatCariHsp = New System.Windows.Forms.LinkLabel
        Me.lblTalimatCariIslem = New System.Windows.Forms.LinkLabel
        Me.lblDosyasFtp = New System.Windows.Forms.LinkLabel
        Me.btnAsagi = New System.Windows.Forms.Button
        Me.btnYukari = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCikarKul = New System.Windows.Forms.Label
        Me.lblEkleKul = New System.Windows.Forms.Label
        Me.lbTalimatSon = New System.Windows.Forms.ListBox
        Me.lbTalimat = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTalimatExcel = New System.Windows.Forms.LinkLabel
        Me.lblTalimatExcel2 = New System.Windows.Forms.LinkLabel
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.BlendPanel2.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 516)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(744, 50)
        Me.Panel2.TabIndex = 104
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(656, 11)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 4
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(744, 25)
        Me.BlendPanel1.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(744, 25)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "Talimat"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTalimatKapakli
        '
        Me.lblTalimatKapakli.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatKapakli.Enabled = False
        Me.lblTalimatKapakli.Image = CType(resources.GetObject("lblTalimatKapakli.Image"), System.Drawing.Image)
        Me.lblTalimatKapakli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatKapakli.Location = New System.Drawing.Point(84, 111)
        Me.lblTalimatKapakli.Name = "lblTalimatKapakli"
        Me.lblTalimatKapakli.Size = New System.Drawing.Size(224, 16)
        Me.lblTalimatKapakli.TabIndex = 112
        Me.lblTalimatKapakli.TabStop = True
        Me.lblTalimatKapakli.Text = "       Önyazılı Talimat hazırla"
        Me.lblTalimatKapakli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTalimat
        '
        Me.lblTalimat.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimat.Enabled = False
        Me.lblTalimat.Image = CType(resources.GetObject("lblTalimat.Image"), System.Drawing.Image)
        Me.lblTalimat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimat.Location = New System.Drawing.Point(84, 130)
        Me.lblTalimat.Name = "lblTalimat"
        Me.lblTalimat.Size = New System.Drawing.Size(224, 16)
        Me.lblTalimat.TabIndex = 113
        Me.lblTalimat.TabStop = True
        Me.lblTalimat.Text = "       Listeli Talimat hazırla"
        Me.lblTalimat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel2.Controls.Add(Me.Label2)
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 274)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(744, 25)
        Me.BlendPanel2.TabIndex = 114
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(744, 25)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "Ödeme Dosyası"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDosyaYarat
        '
        Me.lblDosyaYarat.BackColor = System.Drawing.SystemColors.Window
        Me.lblDosyaYarat.Enabled = False
        Me.lblDosyaYarat.Image = CType(resources.GetObject("lblDosyaYarat.Image"), System.Drawing.Image)
        Me.lblDosyaYarat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDosyaYarat.Location = New System.Drawing.Point(84, 324)
        Me.lblDosyaYarat.Name = "lblDosyaYarat"
        Me.lblDosyaYarat.Size = New System.Drawing.Size(224, 16)
        Me.lblDosyaYarat.TabIndex = 115
        Me.lblDosyaYarat.TabStop = True
        Me.lblDosyaYarat.Text = "       Ödeme Dosyasını Oluştur"
        Me.lblDosyaYarat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDosyaFTP
        '
        Me.lblDosyaFTP.BackColor = System.Drawing.SystemColors.Window
        Me.lblDosyaFTP.Enabled = False
        Me.lblDosyaFTP.Image = CType(resources.GetObject("lblDosyaFTP.Image"), System.Drawing.Image)
        Me.lblDosyaFTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDosyaFTP.Location = New System.Drawing.Point(84, 359)
        Me.lblDosyaFTP.Name = "lblDosyaFTP"
        Me.lblDosyaFTP.Size = New System.Drawing.Size(224, 16)
        Me.lblDosyaFTP.TabIndex = 116
        Me.lblDosyaFTP.TabStop = True
        Me.lblDosyaFTP.Text = "       Ödeme Dosyasını FTP ile gönder"
        Me.lblDosyaFTP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDosyaEmail
        '
        Me.lblDosyaEmail.BackColor = System.Drawing.SystemColors.Window
        Me.lblDosyaEmail.Enabled = False
        Me.lblDosyaEmail.Image = CType(resources.GetObject("lblDosyaEmail.Image"), System.Drawing.Image)
        Me.lblDosyaEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDosyaEmail.Location = New System.Drawing.Point(84, 429)
        Me.lblDosyaEmail.Name = "lblDosyaEmail"
        Me.lblDosyaEmail.Size = New System.Drawing.Size(224, 16)
        Me.lblDosyaEmail.TabIndex = 117
        Me.lblDosyaEmail.TabStop = True
        Me.lblDosyaEmail.Text = "       Ödeme Dosyasını E-mail ile gönder"
        Me.lblDosyaEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaslik
        '
        Me.lblBaslik.BackColor = System.Drawing.Color.White
        Me.lblBaslik.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBaslik.Location = New System.Drawing.Point(19, 32)
        Me.lblBaslik.Name = "lblBaslik"
        Me.lblBaslik.Size = New System.Drawing.Size(232, 16)
        Me.lblBaslik.TabIndex = 119
        '
        'AxCrystalReport1
        '
        Me.AxCrystalReport1.Enabled = True
        Me.AxCrystalReport1.Location = New System.Drawing.Point(8, 32)
        Me.AxCrystalReport1.Name = "AxCrystalReport1"
        Me.AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        Me.AxCrystalReport1.TabIndex = 263
        '
        'lblTalimatCari
        '
        Me.lblTalimatCari.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatCari.Enabled = False
        Me.lblTalimatCari.Image = CType(resources.GetObject("lblTalimatCari.Image"), System.Drawing.Image)
        Me.lblTalimatCari.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatCari.Location = New System.Drawing.Point(84, 149)
        Me.lblTalimatCari.Name = "lblTalimatCari"
        Me.lblTalimatCari.Size = New System.Drawing.Size(224, 16)
        Me.lblTalimatCari.TabIndex = 266
        Me.lblTalimatCari.TabStop = True
        Me.lblTalimatCari.Text = "       Her Satıcı için ayrı talimat hazırla"
        Me.lblTalimatCari.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTalimatCariHsp
        '
        Me.lblTalimatCariHsp.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatCariHsp.Enabled = False
        Me.lblTalimatCariHsp.Image = CType(resources.GetObject("lblTalimatCariHsp.Image"), System.Drawing.Image)
        Me.lblTalimatCariHsp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatCariHsp.Location = New System.Drawing.Point(84, 168)
        Me.lblTalimatCariHsp.Name = "lblTalimatCariHsp"
        Me.lblTalimatCariHsp.Size = New System.Drawing.Size(236, 16)
        Me.lblTalimatCariHsp.TabIndex = 267
        Me.lblTalimatCariHsp.TabStop = True
        Me.lblTalimatCariHsp.Text = "       Her satıcı hesabı için ayrı talimat hazırla"
        Me.lblTalimatCariHsp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTalimatCariIslem
        '
        Me.lblTalimatCariIslem.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatCariIslem.Enabled = False
        Me.lblTalimatCariIslem.Image = CType(resources.GetObject("lblTalimatCariIslem.Image"), System.Drawing.Image)
        Me.lblTalimatCariIslem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatCariIslem.Location = New System.Drawing.Point(84, 187)
        Me.lblTalimatCariIslem.Name = "lblTalimatCariIslem"
        Me.lblTalimatCariIslem.Size = New System.Drawing.Size(224, 16)
        Me.lblTalimatCariIslem.TabIndex = 268
        Me.lblTalimatCariIslem.TabStop = True
        Me.lblTalimatCariIslem.Text = "       Her işlem için ayrı talimat hazırla"
        Me.lblTalimatCariIslem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDosyasFtp
        '
        Me.lblDosyasFtp.BackColor = System.Drawing.SystemColors.Window
        Me.lblDosyasFtp.Enabled = False
        Me.lblDosyasFtp.Image = CType(resources.GetObject("lblDosyasFtp.Image"), System.Drawing.Image)
        Me.lblDosyasFtp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDosyasFtp.Location = New System.Drawing.Point(84, 394)
        Me.lblDosyasFtp.Name = "lblDosyasFtp"
        Me.lblDosyasFtp.Size = New System.Drawing.Size(236, 16)
        Me.lblDosyasFtp.TabIndex = 269
        Me.lblDosyasFtp.TabStop = True
        Me.lblDosyasFtp.Text = "       Ödeme Dosyasını Secure FTP ile gönder"
        Me.lblDosyasFtp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAsagi
        '
        Me.btnAsagi.BackColor = System.Drawing.Color.White
        Me.btnAsagi.Image = CType(resources.GetObject("btnAsagi.Image"), System.Drawing.Image)
        Me.btnAsagi.Location = New System.Drawing.Point(654, 171)
        Me.btnAsagi.Name = "btnAsagi"
        Me.btnAsagi.Size = New System.Drawing.Size(25, 24)
        Me.btnAsagi.TabIndex = 300
        Me.btnAsagi.UseVisualStyleBackColor = False
        '
        'btnYukari
        '
        Me.btnYukari.BackColor = System.Drawing.Color.White
        Me.btnYukari.Image = CType(resources.GetObject("btnYukari.Image"), System.Drawing.Image)
        Me.btnYukari.Location = New System.Drawing.Point(654, 147)
        Me.btnYukari.Name = "btnYukari"
        Me.btnYukari.Size = New System.Drawing.Size(25, 24)
        Me.btnYukari.TabIndex = 299
        Me.btnYukari.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(366, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(324, 24)
        Me.Label6.TabIndex = 298
        Me.Label6.Text = "Talimat ta çıkacak İmza listesi. İmzalar listedeki sıra ile çıkacak"
        '
        'lblCikarKul
        '
        Me.lblCikarKul.BackColor = System.Drawing.Color.Gray
        Me.lblCikarKul.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblCikarKul.ForeColor = System.Drawing.Color.White
        Me.lblCikarKul.Location = New System.Drawing.Point(486, 179)
        Me.lblCikarKul.Name = "lblCikarKul"
        Me.lblCikarKul.Size = New System.Drawing.Size(49, 16)
        Me.lblCikarKul.TabIndex = 297
        Me.lblCikarKul.Text = "<< Çıkar"
        Me.lblCikarKul.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEkleKul
        '
        Me.lblEkleKul.BackColor = System.Drawing.Color.Gray
        Me.lblEkleKul.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblEkleKul.ForeColor = System.Drawing.Color.White
        Me.lblEkleKul.Location = New System.Drawing.Point(486, 155)
        Me.lblEkleKul.Name = "lblEkleKul"
        Me.lblEkleKul.Size = New System.Drawing.Size(49, 16)
        Me.lblEkleKul.TabIndex = 296
        Me.lblEkleKul.Text = ">> Ekle"
        Me.lblEkleKul.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTalimatSon
        '
        Me.lbTalimatSon.ItemHeight = 14
        Me.lbTalimatSon.Location = New System.Drawing.Point(550, 111)
        Me.lbTalimatSon.Name = "lbTalimatSon"
        Me.lbTalimatSon.Size = New System.Drawing.Size(104, 116)
        Me.lbTalimatSon.TabIndex = 295
        '
        'lbTalimat
        '
        Me.lbTalimat.ItemHeight = 14
        Me.lbTalimat.Location = New System.Drawing.Point(366, 111)
        Me.lbTalimat.Name = "lbTalimat"
        Me.lbTalimat.Size = New System.Drawing.Size(104, 116)
        Me.lbTalimat.TabIndex = 294
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(358, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(341, 168)
        Me.Label3.TabIndex = 293
        '
        'lblTalimatExcel
        '
        Me.lblTalimatExcel.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatExcel.Enabled = False
        Me.lblTalimatExcel.Image = CType(resources.GetObject("lblTalimatExcel.Image"), System.Drawing.Image)
        Me.lblTalimatExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatExcel.Location = New System.Drawing.Point(84, 63)
        Me.lblTalimatExcel.Name = "lblTalimatExcel"
        Me.lblTalimatExcel.Size = New System.Drawing.Size(167, 20)
        Me.lblTalimatExcel.TabIndex = 302
        Me.lblTalimatExcel.TabStop = True
        Me.lblTalimatExcel.Text = "Talimatı Excel' e aktar. TCKNli"
        Me.lblTalimatExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTalimatExcel2
        '
        Me.lblTalimatExcel2.BackColor = System.Drawing.SystemColors.Window
        Me.lblTalimatExcel2.Enabled = False
        Me.lblTalimatExcel2.Image = CType(resources.GetObject("lblTalimatExcel2.Image"), System.Drawing.Image)
        Me.lblTalimatExcel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTalimatExcel2.Location = New System.Drawing.Point(84, 85)
        Me.lblTalimatExcel2.Name = "lblTalimatExcel2"
        Me.lblTalimatExcel2.Size = New System.Drawing.Size(183, 20)
        Me.lblTalimatExcel2.TabIndex = 303
        Me.lblTalimatExcel2.TabStop = True
        Me.lblTalimatExcel2.Text = "Talimatı Excel' e aktar. Açıklamalı"
        Me.lblTalimatExcel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmGonder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(744, 566)
        Me.Controls.Add(Me.lblTalimatExcel2)
        Me.Controls.Add(Me.lblTalimatExcel)
        Me.Controls.Add(Me.btnAsagi)
        Me.Controls.Add(Me.btnYukari)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCikarKul)
        Me.Controls.Add(Me.lblEkleKul)
        Me.Controls.Add(Me.lbTalimatSon)
        Me.Controls.Add(Me.lbTalimat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDosyasFtp)
        Me.Controls.Add(Me.lblTalimatCariIslem)
        Me.Controls.Add(Me.lblTalimatCariHsp)
        Me.Controls.Add(Me.lblTalimatCari)
        Me.Controls.Add(Me.AxCrystalReport1)
        Me.Controls.Add(Me.lblBaslik)
        Me.Controls.Add(Me.lblDosyaEmail)
        Me.Controls.Add(Me.lblDosyaFTP)
        Me.Controls.Add(Me.lblDosyaYarat)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.lblTalimat)
        Me.Controls.Add(Me.lblTalimatKapakli)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGonder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AKÖdeme Talimat,Transfer"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.BlendPanel2.ResumeLayout(False)
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBaslik As System.Windows.Forms.Label
    Friend WithEvents lblTalimatKapakli As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTalimat As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDosyaYarat As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDosyaFTP As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDosyaEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents AxCrystalReport1 As AxCrystal.AxCrystalReport
    Friend WithEvents lblTalimatCari As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTalimatCariHsp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTalimatCariIslem As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDosyasFtp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnAsagi As System.Windows.Forms.Button
    Friend WithEvents btnYukari As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCikarKul As System.Windows.Forms.Label
    Friend WithEvents lblEkleKul As System.Windows.Forms.Label
    Friend WithEvents lbTalimatSon As System.Windows.Forms.ListBox
    Friend WithEvents lbTalimat As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTalimatExcel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTalimatExcel As System.Windows.Forms.LinkLabel

#Region "Prosedür : yetkiIslem"
    Private Sub yetkiIslem()
        Try
            If Globals.kulAdminMi(Globals.AKulRef) Then
                lblTalimatExcel.Enabled = True
                lblTalimatExcel2.Enabled = True
                lblTalimatKapakli.Enabled = True
                lblTalimat.Enabled = True
                lblTalimatCari.Enabled = True
                lblTalimatCariHsp.Enabled = True
                lblTalimatCariIslem.Enabled = True
                lblDosyaYarat.Enabled = True
                lblDosyaFTP.Enabled = True
                lblDosyasFtp.Enabled = True
                lblDosyaEmail.Enabled = True
            Else
                If OnayYetki.yetkiIslemSor(Globals.AFirmaRef, Globals.AKulRef, 3, 6) Then
                    lblTalimatExcel.Enabled = True
                    lblTalimatExcel2.Enabled = True
                    lblTalimatKapakli.Enabled = True
                    lblTalimat.Enabled = True
                    lblTalimatCari.Enabled = True
                    lblTalimatCariHsp.Enabled = True
                    lblTalimatCariIslem.Enabled = True
                End If

                If OnayYetki.yetkiIslemSor(Globals.AFirmaRef, Globals.AKulRef, 3, 7) Then
                    lblDosyaFTP.Enabled = True
                    lblDosyasFtp.Enabled = True
                    lblDosyaEmail.Enabled = True
                End If

                If OnayYetki.yetkiIslemSor(Globals.AFirmaRef, Globals.AKulRef, 3, 5) Then
                    lblDosyaYarat.Enabled = True
                End If
            End If


        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : yetkiIslem()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub


#End Region

End Class
