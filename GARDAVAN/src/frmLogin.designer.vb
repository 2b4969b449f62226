Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TaskPane1 As VbPowerPack.TaskPane
    Friend WithEvents TaskFrame1 As VbPowerPack.TaskFrame
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TaskFrame2 As VbPowerPack.TaskFrame
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnTamam As VbPowerPack.ImageButton
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents btnCikis As VbPowerPack.ImageButton
    Friend WithEvents txtSifre As System.Windows.Forms.TextBox
    Friend WithEvents lblHata As System.Windows.Forms.Label
    Friend WithEvents btnSifre As VbPowerPack.ImageButton
    Friend WithEvents cbKulRef As System.Windows.Forms.ComboBox
    Friend WithEvents EncrAK1 As encryptSTR.EncrAK

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogin))
        Me.TaskPane1 = New VbPowerPack.TaskPane
        Me.TaskFrame1 = New VbPowerPack.TaskFrame
        Me.cbKulRef = New System.Windows.Forms.ComboBox
        Me.btnSifre = New VbPowerPack.ImageButton
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblHata = New System.Windows.Forms.Label
        Me.txtSifre = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCikis = New VbPowerPack.ImageButton
        Me.btnTamam = New VbPowerPack.ImageButton
        Me.TaskFrame2 = New VbPowerPack.TaskFrame
        Me.Label6 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.EncrAK1 = New encryptSTR.EncrAK
        Me.TaskPane1.SuspendLayout()
        Me.TaskFrame1.SuspendLayout()
        Me.TaskFrame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScroll = True
        Me.TaskPane1.AutoScrollMinSize = New System.Drawing.Size(0, 308)
        Me.TaskPane1.BackColor = System.Drawing.Color.LightGray
        Me.TaskPane1.Controls.Add(Me.TaskFrame1)
        Me.TaskPane1.Controls.Add(Me.TaskFrame2)
        Me.TaskPane1.CornerStyle = CType(1, VbPowerPack.TaskFrameCornerStyle)
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(500, 200)
        Me.TaskPane1.TabIndex = 30
        '
        'TaskFrame1
        '
        Me.TaskFrame1.AllowDrop = True
        Me.TaskFrame1.BackColor = System.Drawing.Color.White
        Me.TaskFrame1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TaskFrame1.CaptionBlend = New VbPowerPack.BlendFill(CType(3, VbPowerPack.BlendStyle), System.Drawing.Color.White, System.Drawing.SystemColors.ActiveCaption)
        Me.TaskFrame1.CaptionHighlightColor = System.Drawing.Color.Gold
        Me.TaskFrame1.Controls.Add(Me.cbKulRef)
        Me.TaskFrame1.Controls.Add(Me.btnSifre)
        Me.TaskFrame1.Controls.Add(Me.cbFirma)
        Me.TaskFrame1.Controls.Add(Me.Label7)
        Me.TaskFrame1.Controls.Add(Me.lblHata)
        Me.TaskFrame1.Controls.Add(Me.txtSifre)
        Me.TaskFrame1.Controls.Add(Me.Label2)
        Me.TaskFrame1.Controls.Add(Me.Label1)
        Me.TaskFrame1.Controls.Add(Me.btnCikis)
        Me.TaskFrame1.Controls.Add(Me.btnTamam)
        Me.TaskFrame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TaskFrame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TaskFrame1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.TaskFrame1.Location = New System.Drawing.Point(12, 33)
        Me.TaskFrame1.Name = "TaskFrame1"
        Me.TaskFrame1.Size = New System.Drawing.Size(458, 130)
        Me.TaskFrame1.TabIndex = 9
        Me.TaskFrame1.Text = "Giriş"
        '
        'cbKulRef
        '
        Me.cbKulRef.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.cbKulRef.Location = New System.Drawing.Point(119, 13)
        Me.cbKulRef.Name = "cbKulRef"
        Me.cbKulRef.Size = New System.Drawing.Size(144, 22)
        Me.cbKulRef.TabIndex = 0
        '
        'btnSifre
        '
        Me.btnSifre.BackColor = System.Drawing.Color.Transparent
        Me.btnSifre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSifre.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSifre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSifre.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnSifre.Location = New System.Drawing.Point(32, 102)
        Me.btnSifre.Name = "btnSifre"
        Me.btnSifre.NormalImage = CType(resources.GetObject("btnSifre.NormalImage"), System.Drawing.Image)
        Me.btnSifre.Size = New System.Drawing.Size(187, 16)
        Me.btnSifre.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.btnSifre.TabIndex = 5
        Me.btnSifre.TabStop = False
        Me.btnSifre.Text = "Şifre Değiştirmek için tıklayınız"
        Me.btnSifre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFirma
        '
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.cbFirma.Location = New System.Drawing.Point(119, 58)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(321, 22)
        Me.cbFirma.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(30, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 23)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Firma"
        '
        'lblHata
        '
        Me.lblHata.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHata.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblHata.Location = New System.Drawing.Point(285, 28)
        Me.lblHata.Name = "lblHata"
        Me.lblHata.Size = New System.Drawing.Size(138, 31)
        Me.lblHata.TabIndex = 8
        Me.lblHata.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtSifre
        '
        Me.txtSifre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSifre.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ErrorProvider1.SetIconPadding(Me.txtSifre, 5)
        Me.txtSifre.Location = New System.Drawing.Point(119, 36)
        Me.txtSifre.MaxLength = 10
        Me.txtSifre.Name = "txtSifre"
        Me.txtSifre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSifre.Size = New System.Drawing.Size(144, 20)
        Me.txtSifre.TabIndex = 1
        Me.txtSifre.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(30, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Şifre"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(29, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kullanıcı"
        '
        'btnCikis
        '
        Me.btnCikis.BackColor = System.Drawing.Color.Transparent
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnCikis.Location = New System.Drawing.Point(373, 95)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.NormalImage = CType(resources.GetObject("btnCikis.NormalImage"), System.Drawing.Image)
        Me.btnCikis.Size = New System.Drawing.Size(75, 24)
        Me.btnCikis.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.btnCikis.TabIndex = 4
        Me.btnCikis.Text = "VAZGEÇ"
        Me.btnCikis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCikis.TransparentColor = System.Drawing.Color.White
        '
        'btnTamam
        '
        Me.btnTamam.BackColor = System.Drawing.Color.Transparent
        Me.btnTamam.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnTamam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnTamam.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnTamam.Location = New System.Drawing.Point(299, 95)
        Me.btnTamam.Name = "btnTamam"
        Me.btnTamam.NormalImage = CType(resources.GetObject("btnTamam.NormalImage"), System.Drawing.Image)
        Me.btnTamam.Size = New System.Drawing.Size(70, 24)
        Me.btnTamam.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.btnTamam.TabIndex = 3
        Me.btnTamam.Text = "TAMAM"
        Me.btnTamam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaskFrame2
        '
        Me.TaskFrame2.AllowDrop = True
        Me.TaskFrame2.BackColor = System.Drawing.Color.White
        Me.TaskFrame2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TaskFrame2.CaptionBlend = New VbPowerPack.BlendFill(CType(3, VbPowerPack.BlendStyle), System.Drawing.Color.White, System.Drawing.SystemColors.ActiveCaption)
        Me.TaskFrame2.CaptionHighlightColor = System.Drawing.Color.Gold
        Me.TaskFrame2.Controls.Add(Me.Label6)
        Me.TaskFrame2.Controls.Add(Me.LinkLabel2)
        Me.TaskFrame2.Controls.Add(Me.Label4)
        Me.TaskFrame2.Controls.Add(Me.LinkLabel1)
        Me.TaskFrame2.Controls.Add(Me.Label3)
        Me.TaskFrame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TaskFrame2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.TaskFrame2.IsExpanded = False
        Me.TaskFrame2.Location = New System.Drawing.Point(12, 196)
        Me.TaskFrame2.Name = "TaskFrame2"
        Me.TaskFrame2.Size = New System.Drawing.Size(458, 100)
        Me.TaskFrame2.TabIndex = 0
        Me.TaskFrame2.Text = "Uygulama Hakkında"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(410, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "©"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.LinkLabel2.Location = New System.Drawing.Point(128, 68)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(288, 28)
        Me.LinkLabel2.TabIndex = 5
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "WELVETO İşlem Bankacılığı, Yazılım Geliştirme - 2006"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(404, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = " mail adresi ile iletişime geçebilirsiniz."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.LinkLabel1.Location = New System.Drawing.Point(224, 25)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(160, 20)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "support@corp.example"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(402, 32)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Bu program WELVETO İşlem Bankacılığı tarafından , Toplu Ödeme Sistemi için geliştir" & _
            "ilmiştir. Daha detaylı bilgi almak için "
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Red
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 200)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 30)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'EncrAK1
        '
        Me.EncrAK1.BackColor = System.Drawing.Color.Gray
        Me.EncrAK1.Enabled = False
        Me.EncrAK1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.EncrAK1.ForeColor = System.Drawing.Color.Transparent
        Me.EncrAK1.Location = New System.Drawing.Point(270, 136)
        Me.EncrAK1.Name = "EncrAK1"
        Me.EncrAK1.Size = New System.Drawing.Size(40, 32)
        Me.EncrAK1.TabIndex = 300
        Me.EncrAK1.Visible = False
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnTamam
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(500, 230)
        Me.Controls.Add(Me.EncrAK1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welveto Toplu Ödeme Programı, Giriş.."
        Me.TaskPane1.ResumeLayout(False)
        Me.TaskFrame1.ResumeLayout(False)
        Me.TaskFrame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
