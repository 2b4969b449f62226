<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsFtp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents chDosyaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents EncrAK1 As encryptSTR.EncrAK
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chTip As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBos As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtDosyaAd As System.Windows.Forms.TextBox
    Friend WithEvents txtDizinAd As System.Windows.Forms.TextBox
    Friend WithEvents btnDosyaSec As System.Windows.Forms.Button
    Friend WithEvents btnDizinSec As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnDosyaGonder As System.Windows.Forms.Button
    Friend WithEvents btnBaglan As System.Windows.Forms.Button
    Friend WithEvents btnBaglantiKes As System.Windows.Forms.Button
    Friend WithEvents btnDosyaAl As System.Windows.Forms.Button
    Friend WithEvents lvFtp As System.Windows.Forms.ListView
    Friend WithEvents txtLog As System.Windows.Forms.RichTextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmsFtp))
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLog = New System.Windows.Forms.RichTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.lvFtp = New System.Windows.Forms.ListView
        Me.chBos = New System.Windows.Forms.ColumnHeader
        Me.chTip = New System.Windows.Forms.ColumnHeader
        Me.chDosyaAd = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCikis = New System.Windows.Forms.Button
        Me.EncrAK1 = New encryptSTR.EncrAK
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnDizinSec = New System.Windows.Forms.Button
        Me.btnDosyaSec = New System.Windows.Forms.Button
        Me.txtDizinAd = New System.Windows.Forms.TextBox
        Me.txtDosyaAd = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnDosyaAl = New System.Windows.Forms.Button
        Me.btnDosyaGonder = New System.Windows.Forms.Button
        Me.btnBaglantiKes = New System.Windows.Forms.Button
        Me.btnBaglan = New System.Windows.Forms.Button
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Port"
        '
        'txtPort
        '
        Me.txtPort.Enabled = False
        Me.txtPort.Location = New System.Drawing.Point(128, 54)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(135, 20)
        Me.txtPort.TabIndex = 1
        Me.txtPort.Text = "22"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Şifre"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Kullanıcı Adı"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(48, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "IP"
        '
        'txtPass
        '
        Me.txtPass.Enabled = False
        Me.txtPass.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtPass.Location = New System.Drawing.Point(128, 97)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = "*"c
        Me.txtPass.Size = New System.Drawing.Size(135, 20)
        Me.txtPass.TabIndex = 3
        Me.txtPass.Text = ""
        '
        'txtUser
        '
        Me.txtUser.Enabled = False
        Me.txtUser.Location = New System.Drawing.Point(128, 76)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(135, 20)
        Me.txtUser.TabIndex = 2
        Me.txtUser.Text = ""
        '
        'txtIP
        '
        Me.txtIP.Enabled = False
        Me.ErrorProvider1.SetIconAlignment(Me.txtIP, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.txtIP.Location = New System.Drawing.Point(128, 32)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(135, 20)
        Me.txtIP.TabIndex = 0
        Me.txtIP.Text = ""
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label5)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(736, 25)
        Me.BlendPanel1.TabIndex = 57
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(732, 21)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "(WELVETO) Dosyası Gönderimi ve Alımı"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.BackColor = System.Drawing.Color.Black
        Me.txtLog.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtLog.ForeColor = System.Drawing.Color.Green
        Me.txtLog.Location = New System.Drawing.Point(1, 387)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.Size = New System.Drawing.Size(735, 104)
        Me.txtLog.TabIndex = 58
        Me.txtLog.Text = ""
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 367)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 16)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Secure FTP Durum Kodları"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lvFtp
        '
        Me.lvFtp.AllowColumnReorder = True
        Me.lvFtp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFtp.BackColor = System.Drawing.Color.White
        Me.lvFtp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chBos, Me.chTip, Me.chDosyaAd})
        Me.lvFtp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvFtp.FullRowSelect = True
        Me.lvFtp.GridLines = True
        Me.lvFtp.HideSelection = False
        Me.lvFtp.Location = New System.Drawing.Point(1, 221)
        Me.lvFtp.Name = "lvFtp"
        Me.lvFtp.Size = New System.Drawing.Size(735, 133)
        Me.lvFtp.SmallImageList = Me.ImageList1
        Me.lvFtp.TabIndex = 92
        Me.lvFtp.View = System.Windows.Forms.View.Details
        '
        'chBos
        '
        Me.chBos.Text = ""
        Me.chBos.Width = 40
        '
        'chTip
        '
        Me.chTip.Text = "Tip"
        Me.chTip.Width = 0
        '
        'chDosyaAd
        '
        Me.chDosyaAd.Text = "Dosya Adı"
        Me.chDosyaAd.Width = 500
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MistyRose
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 492)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(736, 50)
        Me.Panel1.TabIndex = 93
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(648, 8)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(68, 32)
        Me.btnCikis.TabIndex = 92
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'EncrAK1
        '
        Me.EncrAK1.BackColor = System.Drawing.Color.Gray
        Me.EncrAK1.Enabled = False
        Me.EncrAK1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.EncrAK1.ForeColor = System.Drawing.Color.Transparent
        Me.EncrAK1.Location = New System.Drawing.Point(272, 94)
        Me.EncrAK1.Name = "EncrAK1"
        Me.EncrAK1.Size = New System.Drawing.Size(48, 32)
        Me.EncrAK1.TabIndex = 95
        Me.EncrAK1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtIP)
        Me.Panel2.Controls.Add(Me.txtUser)
        Me.Panel2.Controls.Add(Me.txtPass)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtPort)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(0, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 134)
        Me.Panel2.TabIndex = 96
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 16)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Secure FTP Bağlantı Bilgileri"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.btnDizinSec)
        Me.Panel3.Controls.Add(Me.btnDosyaSec)
        Me.Panel3.Controls.Add(Me.txtDizinAd)
        Me.Panel3.Controls.Add(Me.txtDosyaAd)
        Me.Panel3.Location = New System.Drawing.Point(296, 26)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(440, 134)
        Me.Panel3.TabIndex = 97
        '
        'Label9
        '
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label9.Location = New System.Drawing.Point(32, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(256, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Welveto tan Alınacak Dosyanın İndirileceği Dizin (Klasör)"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(32, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(256, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Welveto a Gönderilecek Dosya"
        '
        'btnDizinSec
        '
        Me.btnDizinSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDizinSec.BackColor = System.Drawing.SystemColors.Control
        Me.btnDizinSec.Location = New System.Drawing.Point(352, 93)
        Me.btnDizinSec.Name = "btnDizinSec"
        Me.btnDizinSec.Size = New System.Drawing.Size(72, 24)
        Me.btnDizinSec.TabIndex = 7
        Me.btnDizinSec.Text = "Dizin Seç"
        '
        'btnDosyaSec
        '
        Me.btnDosyaSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDosyaSec.BackColor = System.Drawing.SystemColors.Control
        Me.btnDosyaSec.Location = New System.Drawing.Point(352, 28)
        Me.btnDosyaSec.Name = "btnDosyaSec"
        Me.btnDosyaSec.Size = New System.Drawing.Size(72, 24)
        Me.btnDosyaSec.TabIndex = 5
        Me.btnDosyaSec.Text = "Dosya Seç"
        '
        'txtDizinAd
        '
        Me.txtDizinAd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDizinAd.Location = New System.Drawing.Point(32, 97)
        Me.txtDizinAd.Name = "txtDizinAd"
        Me.txtDizinAd.Size = New System.Drawing.Size(312, 20)
        Me.txtDizinAd.TabIndex = 6
        Me.txtDizinAd.Text = ""
        '
        'txtDosyaAd
        '
        Me.txtDosyaAd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDosyaAd.Location = New System.Drawing.Point(32, 32)
        Me.txtDosyaAd.Name = "txtDosyaAd"
        Me.txtDosyaAd.Size = New System.Drawing.Size(312, 20)
        Me.txtDosyaAd.TabIndex = 4
        Me.txtDosyaAd.Text = ""
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.btnDosyaAl)
        Me.Panel4.Controls.Add(Me.btnDosyaGonder)
        Me.Panel4.Controls.Add(Me.btnBaglantiKes)
        Me.Panel4.Controls.Add(Me.btnBaglan)
        Me.Panel4.Location = New System.Drawing.Point(1, 160)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(735, 59)
        Me.Panel4.TabIndex = 98
        '
        'btnDosyaAl
        '
        Me.btnDosyaAl.BackColor = System.Drawing.Color.White
        Me.btnDosyaAl.Image = CType(resources.GetObject("btnDosyaAl.Image"), System.Drawing.Image)
        Me.btnDosyaAl.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDosyaAl.Location = New System.Drawing.Point(529, 12)
        Me.btnDosyaAl.Name = "btnDosyaAl"
        Me.btnDosyaAl.Size = New System.Drawing.Size(185, 32)
        Me.btnDosyaAl.TabIndex = 3
        Me.btnDosyaAl.TabStop = False
        '
        'btnDosyaGonder
        '
        Me.btnDosyaGonder.BackColor = System.Drawing.Color.White
        Me.btnDosyaGonder.Image = CType(resources.GetObject("btnDosyaGonder.Image"), System.Drawing.Image)
        Me.btnDosyaGonder.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDosyaGonder.Location = New System.Drawing.Point(327, 12)
        Me.btnDosyaGonder.Name = "btnDosyaGonder"
        Me.btnDosyaGonder.Size = New System.Drawing.Size(185, 32)
        Me.btnDosyaGonder.TabIndex = 2
        Me.btnDosyaGonder.TabStop = False
        '
        'btnBaglantiKes
        '
        Me.btnBaglantiKes.BackColor = System.Drawing.Color.White
        Me.btnBaglantiKes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnBaglantiKes.Location = New System.Drawing.Point(128, 12)
        Me.btnBaglantiKes.Name = "btnBaglantiKes"
        Me.btnBaglantiKes.Size = New System.Drawing.Size(135, 32)
        Me.btnBaglantiKes.TabIndex = 1
        Me.btnBaglantiKes.TabStop = False
        Me.btnBaglantiKes.Text = "Bağlantıyı Kes"
        '
        'btnBaglan
        '
        Me.btnBaglan.BackColor = System.Drawing.Color.White
        Me.btnBaglan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnBaglan.Location = New System.Drawing.Point(48, 12)
        Me.btnBaglan.Name = "btnBaglan"
        Me.btnBaglan.Size = New System.Drawing.Size(64, 32)
        Me.btnBaglan.TabIndex = 0
        Me.btnBaglan.TabStop = False
        Me.btnBaglan.Text = "Bağlan"
        '
        'frmsFtp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(736, 542)
        Me.Controls.Add(Me.EncrAK1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lvFtp)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsFtp"
        Me.Text = "Secure FTP - Dosya Transfer Ekranı"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
