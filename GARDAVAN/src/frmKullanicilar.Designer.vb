<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmKullanicilar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents chSilindi As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents chAdSoyad As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSifre As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvKullaniciListe As System.Windows.Forms.ListView
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chKulGrup As System.Windows.Forms.ColumnHeader

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmKullanicilar))
        Me.chSilindi = New System.Windows.Forms.ColumnHeader
        Me.chAdSoyad = New System.Windows.Forms.ColumnHeader
        Me.chKulAd = New System.Windows.Forms.ColumnHeader
        Me.lvKullaniciListe = New System.Windows.Forms.ListView
        Me.chKulRef = New System.Windows.Forms.ColumnHeader
        Me.chSifre = New System.Windows.Forms.ColumnHeader
        Me.chKulGrup = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnDetay = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chSilindi
        '
        Me.chSilindi.Text = "Silindi"
        Me.chSilindi.Width = 0
        '
        'chAdSoyad
        '
        Me.chAdSoyad.Text = "Ad - Soyad"
        Me.chAdSoyad.Width = 200
        '
        'chKulAd
        '
        Me.chKulAd.Text = "Program Kullanıcı Adı"
        Me.chKulAd.Width = 140
        '
        'lvKullaniciListe
        '
        Me.lvKullaniciListe.AllowColumnReorder = True
        Me.lvKullaniciListe.BackColor = System.Drawing.Color.White
        Me.lvKullaniciListe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chKulRef, Me.chKulAd, Me.chSifre, Me.chAdSoyad, Me.chSilindi, Me.chKulGrup})
        Me.lvKullaniciListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvKullaniciListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvKullaniciListe.FullRowSelect = True
        Me.lvKullaniciListe.GridLines = True
        Me.lvKullaniciListe.Location = New System.Drawing.Point(0, 25)
        Me.lvKullaniciListe.Name = "lvKullaniciListe"
        Me.lvKullaniciListe.Size = New System.Drawing.Size(624, 185)
        Me.lvKullaniciListe.TabIndex = 5
        Me.lvKullaniciListe.View = System.Windows.Forms.View.Details
        '
        'chKulRef
        '
        Me.chKulRef.Text = "Kullanıcı Kod"
        Me.chKulRef.Width = 90
        '
        'chSifre
        '
        Me.chSifre.Text = "Şifre"
        Me.chSifre.Width = 100
        '
        'chKulGrup
        '
        Me.chKulGrup.Text = ""
        Me.chKulGrup.Width = 80
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MistyRose
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnYeni)
        Me.Panel1.Controls.Add(Me.btnDetay)
        Me.Panel1.Controls.Add(Me.btnSil)
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 52)
        Me.Panel1.TabIndex = 6
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(262, 15)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 3
        Me.btnYeni.Text = "&Yeni"
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDetay.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.Black
        Me.btnDetay.Location = New System.Drawing.Point(350, 15)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 2
        Me.btnDetay.Text = "&Detay"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(438, 15)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 1
        Me.btnSil.Text = "&Sil"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(526, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 0
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label6)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(624, 25)
        Me.BlendPanel1.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(620, 21)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Kullanıcılar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmKullanicilar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(624, 262)
        Me.Controls.Add(Me.lvKullaniciListe)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKullanicilar"
        Me.Text = "Kullanıcı Listesi"
        Me.Panel1.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
