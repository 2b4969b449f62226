Partial Class frmAnaMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TaskPane2 As VbPowerPack.BlendPanel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents NotificationWindow1 As VbPowerPack.NotificationWindow
    Friend WithEvents tfOdeme As VbPowerPack.TaskFrame
    Friend WithEvents tfSatici As VbPowerPack.TaskFrame
    Friend WithEvents tfCikis As VbPowerPack.TaskFrame
    Friend WithEvents tfOnayYetki As VbPowerPack.TaskFrame
    Friend WithEvents tpMenu As VbPowerPack.TaskPane
    Friend WithEvents lblOdemeList As System.Windows.Forms.LinkLabel
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents lblDovizRef As System.Windows.Forms.Label
    Friend WithEvents lblHesap As System.Windows.Forms.Label
    Friend WithEvents lblSubeKod As System.Windows.Forms.Label
    Friend WithEvents lblFirmaRef As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOnaylama As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSaticiList As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOdemeDetay As System.Windows.Forms.LinkLabel
    Friend WithEvents lblKulAd As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblSaticiGrup As System.Windows.Forms.LinkLabel
    Friend WithEvents tfRapor As VbPowerPack.TaskFrame
    Friend WithEvents lblOnayHrkTarihce As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLogs As System.Windows.Forms.LinkLabel
    Friend WithEvents tfAdmin As VbPowerPack.TaskFrame
    Friend WithEvents lblParametre As System.Windows.Forms.LinkLabel
    Friend WithEvents lblKulList As System.Windows.Forms.LinkLabel
    Friend WithEvents lblKulYetki As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tfExport As VbPowerPack.TaskFrame
    Friend WithEvents lblCikis As System.Windows.Forms.LinkLabel
    Friend WithEvents lblKulOnayYetki As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFrmOnayKural As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSaticiYukle As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFirmaList As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBankSubeList As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBankSubeDuzelt As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCizgi1 As System.Windows.Forms.Label
    Friend WithEvents lblCizgi2 As System.Windows.Forms.Label
    Friend WithEvents lblCizgi3 As System.Windows.Forms.Label
    Friend WithEvents lblOdemeAkibet As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOdemeYukleme As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSablon As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblOdemeExp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSablonExp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblVersiyon As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblKulSec As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFirmaSec As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHesap2Iban As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnaMenu))
        Me.TaskPane2 = New VbPowerPack.BlendPanel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tpMenu = New VbPowerPack.TaskPane
        Me.tfOdeme = New VbPowerPack.TaskFrame
        Me.lblOdemeAkibet = New System.Windows.Forms.LinkLabel
        Me.lblOdemeDetay = New System.Windows.Forms.LinkLabel
        Me.lblOdemeList = New System.Windows.Forms.LinkLabel
        Me.tfSatici = New VbPowerPack.TaskFrame
        Me.lblHesap2Iban = New System.Windows.Forms.LinkLabel
        Me.lblSaticiGrup = New System.Windows.Forms.LinkLabel
        Me.lblSaticiList = New System.Windows.Forms.LinkLabel
        Me.tfRapor = New VbPowerPack.TaskFrame
        Me.lblOnayHrkTarihce = New System.Windows.Forms.LinkLabel
        Me.lblLogs = New System.Windows.Forms.LinkLabel
        Me.tfOnayYetki = New VbPowerPack.TaskFrame
        Me.lblOnaylama = New System.Windows.Forms.LinkLabel
        Me.tfExport = New VbPowerPack.TaskFrame
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblOdemeExp = New System.Windows.Forms.LinkLabel
        Me.lblSablonExp = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSablon = New System.Windows.Forms.LinkLabel
        Me.lblSaticiYukle = New System.Windows.Forms.LinkLabel
        Me.lblOdemeYukleme = New System.Windows.Forms.LinkLabel
        Me.tfAdmin = New VbPowerPack.TaskFrame
        Me.lblCizgi3 = New System.Windows.Forms.Label
        Me.lblCizgi2 = New System.Windows.Forms.Label
        Me.lblCizgi1 = New System.Windows.Forms.Label
        Me.lblBankSubeDuzelt = New System.Windows.Forms.LinkLabel
        Me.lblBankSubeList = New System.Windows.Forms.LinkLabel
        Me.lblFirmaList = New System.Windows.Forms.LinkLabel
        Me.lblFrmOnayKural = New System.Windows.Forms.LinkLabel
        Me.lblKulOnayYetki = New System.Windows.Forms.LinkLabel
        Me.lblKulYetki = New System.Windows.Forms.LinkLabel
        Me.lblKulList = New System.Windows.Forms.LinkLabel
        Me.lblParametre = New System.Windows.Forms.LinkLabel
        Me.tfCikis = New VbPowerPack.TaskFrame
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblKulSec = New System.Windows.Forms.LinkLabel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblFirmaSec = New System.Windows.Forms.LinkLabel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.lblCikis = New System.Windows.Forms.LinkLabel
        Me.NotificationWindow1 = New VbPowerPack.NotificationWindow(Me.components)
        Me.BlendPanel2 = New VbPowerPack.BlendPanel
        Me.lblVersiyon = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblKulAd = New System.Windows.Forms.Label
        Me.lblDovizRef = New System.Windows.Forms.Label
        Me.lblHesap = New System.Windows.Forms.Label
        Me.lblSubeKod = New System.Windows.Forms.Label
        Me.lblFirmaRef = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TaskPane2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMenu.SuspendLayout()
        Me.tfOdeme.SuspendLayout()
        Me.tfSatici.SuspendLayout()
        Me.tfRapor.SuspendLayout()
        Me.tfOnayYetki.SuspendLayout()
        Me.tfExport.SuspendLayout()
        Me.tfAdmin.SuspendLayout()
        Me.tfCikis.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TaskPane2
        '
        Me.TaskPane2.AutoScroll = True
        Me.TaskPane2.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.TaskPane2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.Color.Red, System.Drawing.Color.Red)
        Me.TaskPane2.Controls.Add(Me.PictureBox2)
        Me.TaskPane2.Controls.Add(Me.PictureBox1)
        Me.TaskPane2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TaskPane2.Location = New System.Drawing.Point(0, 701)
        Me.TaskPane2.Name = "TaskPane2"
        Me.TaskPane2.Size = New System.Drawing.Size(1016, 32)
        Me.TaskPane2.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(320, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(696, 32)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 32)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'tpMenu
        '
        Me.tpMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.tpMenu.AutoScroll = True
        Me.tpMenu.AutoScrollMinSize = New System.Drawing.Size(0, 1081)
        Me.tpMenu.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tpMenu.Controls.Add(Me.tfOdeme)
        Me.tpMenu.Controls.Add(Me.tfSatici)
        Me.tpMenu.Controls.Add(Me.tfRapor)
        Me.tpMenu.Controls.Add(Me.tfOnayYetki)
        Me.tpMenu.Controls.Add(Me.tfExport)
        Me.tpMenu.Controls.Add(Me.tfAdmin)
        Me.tpMenu.Controls.Add(Me.tfCikis)
        Me.tpMenu.CornerStyle = VbPowerPack.TaskFrameCornerStyle.Rounded
        Me.tpMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.tpMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.tpMenu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tpMenu.Location = New System.Drawing.Point(0, 34)
        Me.tpMenu.Name = "tpMenu"
        Me.tpMenu.Size = New System.Drawing.Size(220, 667)
        Me.tpMenu.TabIndex = 13
        '
        'tfOdeme
        '
        Me.tfOdeme.AllowDrop = True
        Me.tfOdeme.BackColor = System.Drawing.Color.Lavender
        Me.tfOdeme.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfOdeme.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfOdeme.Controls.Add(Me.lblOdemeAkibet)
        Me.tfOdeme.Controls.Add(Me.lblOdemeDetay)
        Me.tfOdeme.Controls.Add(Me.lblOdemeList)
        Me.tfOdeme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tfOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfOdeme.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfOdeme.Image = CType(resources.GetObject("tfOdeme.Image"), System.Drawing.Image)
        Me.tfOdeme.ImageTransparentColor = System.Drawing.Color.White
        Me.tfOdeme.Location = New System.Drawing.Point(12, -72)
        Me.tfOdeme.Name = "tfOdeme"
        Me.tfOdeme.Size = New System.Drawing.Size(179, 92)
        Me.tfOdeme.TabIndex = 7
        Me.tfOdeme.Text = "Toplu Ödeme"
        '
        'lblOdemeAkibet
        '
        Me.lblOdemeAkibet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeAkibet.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOdemeAkibet.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOdemeAkibet.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOdemeAkibet.Location = New System.Drawing.Point(24, 57)
        Me.lblOdemeAkibet.Name = "lblOdemeAkibet"
        Me.lblOdemeAkibet.Size = New System.Drawing.Size(160, 16)
        Me.lblOdemeAkibet.TabIndex = 3
        Me.lblOdemeAkibet.TabStop = True
        Me.lblOdemeAkibet.Text = "Ödeme Akibet"
        Me.lblOdemeAkibet.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblOdemeDetay
        '
        Me.lblOdemeDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeDetay.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOdemeDetay.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOdemeDetay.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOdemeDetay.Location = New System.Drawing.Point(24, 33)
        Me.lblOdemeDetay.Name = "lblOdemeDetay"
        Me.lblOdemeDetay.Size = New System.Drawing.Size(160, 16)
        Me.lblOdemeDetay.TabIndex = 2
        Me.lblOdemeDetay.TabStop = True
        Me.lblOdemeDetay.Text = "Ödeme Sorguları"
        Me.lblOdemeDetay.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblOdemeList
        '
        Me.lblOdemeList.BackColor = System.Drawing.Color.Transparent
        Me.lblOdemeList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeList.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOdemeList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOdemeList.LinkArea = New System.Windows.Forms.LinkArea(0, 21)
        Me.lblOdemeList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOdemeList.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOdemeList.Location = New System.Drawing.Point(24, 8)
        Me.lblOdemeList.Name = "lblOdemeList"
        Me.lblOdemeList.Size = New System.Drawing.Size(160, 16)
        Me.lblOdemeList.TabIndex = 0
        Me.lblOdemeList.TabStop = True
        Me.lblOdemeList.Text = "Ödemeler"
        Me.lblOdemeList.UseCompatibleTextRendering = True
        Me.lblOdemeList.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfSatici
        '
        Me.tfSatici.AllowDrop = True
        Me.tfSatici.BackColor = System.Drawing.Color.Lavender
        Me.tfSatici.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfSatici.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfSatici.Controls.Add(Me.lblHesap2Iban)
        Me.tfSatici.Controls.Add(Me.lblSaticiGrup)
        Me.tfSatici.Controls.Add(Me.lblSaticiList)
        Me.tfSatici.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tfSatici.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfSatici.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfSatici.Image = CType(resources.GetObject("tfSatici.Image"), System.Drawing.Image)
        Me.tfSatici.ImageTransparentColor = System.Drawing.Color.White
        Me.tfSatici.Location = New System.Drawing.Point(12, 64)
        Me.tfSatici.Name = "tfSatici"
        Me.tfSatici.Size = New System.Drawing.Size(179, 92)
        Me.tfSatici.TabIndex = 3
        Me.tfSatici.Text = "Satıcılar"
        '
        'lblHesap2Iban
        '
        Me.lblHesap2Iban.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHesap2Iban.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblHesap2Iban.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblHesap2Iban.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblHesap2Iban.Location = New System.Drawing.Point(24, 57)
        Me.lblHesap2Iban.Name = "lblHesap2Iban"
        Me.lblHesap2Iban.Size = New System.Drawing.Size(169, 16)
        Me.lblHesap2Iban.TabIndex = 14
        Me.lblHesap2Iban.TabStop = True
        Me.lblHesap2Iban.Text = "Hesapları Iban'a Çevir"
        Me.lblHesap2Iban.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblSaticiGrup
        '
        Me.lblSaticiGrup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiGrup.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblSaticiGrup.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblSaticiGrup.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSaticiGrup.Location = New System.Drawing.Point(24, 33)
        Me.lblSaticiGrup.Name = "lblSaticiGrup"
        Me.lblSaticiGrup.Size = New System.Drawing.Size(169, 16)
        Me.lblSaticiGrup.TabIndex = 13
        Me.lblSaticiGrup.TabStop = True
        Me.lblSaticiGrup.Text = "Satıcı Grup Tanımları"
        Me.lblSaticiGrup.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblSaticiList
        '
        Me.lblSaticiList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiList.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblSaticiList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblSaticiList.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSaticiList.Location = New System.Drawing.Point(24, 8)
        Me.lblSaticiList.Name = "lblSaticiList"
        Me.lblSaticiList.Size = New System.Drawing.Size(169, 16)
        Me.lblSaticiList.TabIndex = 3
        Me.lblSaticiList.TabStop = True
        Me.lblSaticiList.Text = "Satıcılar"
        Me.lblSaticiList.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfRapor
        '
        Me.tfRapor.AllowDrop = True
        Me.tfRapor.BackColor = System.Drawing.Color.Lavender
        Me.tfRapor.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfRapor.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfRapor.Controls.Add(Me.lblOnayHrkTarihce)
        Me.tfRapor.Controls.Add(Me.lblLogs)
        Me.tfRapor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfRapor.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfRapor.Image = CType(resources.GetObject("tfRapor.Image"), System.Drawing.Image)
        Me.tfRapor.ImageTransparentColor = System.Drawing.Color.White
        Me.tfRapor.Location = New System.Drawing.Point(12, 200)
        Me.tfRapor.Name = "tfRapor"
        Me.tfRapor.Size = New System.Drawing.Size(179, 60)
        Me.tfRapor.TabIndex = 21
        Me.tfRapor.Text = "Tarihçe"
        '
        'lblOnayHrkTarihce
        '
        Me.lblOnayHrkTarihce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOnayHrkTarihce.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOnayHrkTarihce.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOnayHrkTarihce.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOnayHrkTarihce.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOnayHrkTarihce.Location = New System.Drawing.Point(24, 7)
        Me.lblOnayHrkTarihce.Name = "lblOnayHrkTarihce"
        Me.lblOnayHrkTarihce.Size = New System.Drawing.Size(160, 16)
        Me.lblOnayHrkTarihce.TabIndex = 23
        Me.lblOnayHrkTarihce.TabStop = True
        Me.lblOnayHrkTarihce.Text = "Onaylama Tarihçesi"
        Me.lblOnayHrkTarihce.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblLogs
        '
        Me.lblLogs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLogs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblLogs.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblLogs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblLogs.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLogs.Location = New System.Drawing.Point(24, 34)
        Me.lblLogs.Name = "lblLogs"
        Me.lblLogs.Size = New System.Drawing.Size(160, 16)
        Me.lblLogs.TabIndex = 22
        Me.lblLogs.TabStop = True
        Me.lblLogs.Text = "İşlem Tarihçesi"
        Me.lblLogs.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfOnayYetki
        '
        Me.tfOnayYetki.AllowDrop = True
        Me.tfOnayYetki.BackColor = System.Drawing.Color.Lavender
        Me.tfOnayYetki.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfOnayYetki.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfOnayYetki.Controls.Add(Me.lblOnaylama)
        Me.tfOnayYetki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tfOnayYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfOnayYetki.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfOnayYetki.Image = CType(resources.GetObject("tfOnayYetki.Image"), System.Drawing.Image)
        Me.tfOnayYetki.ImageTransparentColor = System.Drawing.Color.White
        Me.tfOnayYetki.Location = New System.Drawing.Point(12, 304)
        Me.tfOnayYetki.Name = "tfOnayYetki"
        Me.tfOnayYetki.Size = New System.Drawing.Size(179, 40)
        Me.tfOnayYetki.TabIndex = 13
        Me.tfOnayYetki.Text = "İşlem Onay"
        '
        'lblOnaylama
        '
        Me.lblOnaylama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOnaylama.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOnaylama.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOnaylama.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOnaylama.Location = New System.Drawing.Point(24, 10)
        Me.lblOnaylama.Name = "lblOnaylama"
        Me.lblOnaylama.Size = New System.Drawing.Size(160, 16)
        Me.lblOnaylama.TabIndex = 17
        Me.lblOnaylama.TabStop = True
        Me.lblOnaylama.Text = "İşlem Onaylama"
        Me.lblOnaylama.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfExport
        '
        Me.tfExport.AllowDrop = True
        Me.tfExport.BackColor = System.Drawing.Color.Lavender
        Me.tfExport.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfExport.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfExport.Controls.Add(Me.Label1)
        Me.tfExport.Controls.Add(Me.lblOdemeExp)
        Me.tfExport.Controls.Add(Me.lblSablonExp)
        Me.tfExport.Controls.Add(Me.Label6)
        Me.tfExport.Controls.Add(Me.Label3)
        Me.tfExport.Controls.Add(Me.lblSablon)
        Me.tfExport.Controls.Add(Me.lblSaticiYukle)
        Me.tfExport.Controls.Add(Me.lblOdemeYukleme)
        Me.tfExport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfExport.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfExport.Image = CType(resources.GetObject("tfExport.Image"), System.Drawing.Image)
        Me.tfExport.Location = New System.Drawing.Point(12, 388)
        Me.tfExport.Name = "tfExport"
        Me.tfExport.Size = New System.Drawing.Size(179, 183)
        Me.tfExport.TabIndex = 28
        Me.tfExport.Text = "Veri Aktarım"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Crimson
        Me.Label1.Location = New System.Drawing.Point(24, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 18)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Veri Aktarım İçeri"
        '
        'lblOdemeExp
        '
        Me.lblOdemeExp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeExp.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOdemeExp.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblOdemeExp.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOdemeExp.Location = New System.Drawing.Point(24, 130)
        Me.lblOdemeExp.Name = "lblOdemeExp"
        Me.lblOdemeExp.Size = New System.Drawing.Size(169, 16)
        Me.lblOdemeExp.TabIndex = 299
        Me.lblOdemeExp.TabStop = True
        Me.lblOdemeExp.Text = " Ödeme Bilgilerini Aktarma"
        Me.lblOdemeExp.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblSablonExp
        '
        Me.lblSablonExp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSablonExp.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblSablonExp.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSablonExp.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSablonExp.Location = New System.Drawing.Point(24, 153)
        Me.lblSablonExp.Name = "lblSablonExp"
        Me.lblSablonExp.Size = New System.Drawing.Size(169, 16)
        Me.lblSablonExp.TabIndex = 300
        Me.lblSablonExp.TabStop = True
        Me.lblSablonExp.Text = " Aktarım Şablonu Tanımlama"
        Me.lblSablonExp.VisitedLinkColor = System.Drawing.Color.Red
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(175, 2)
        Me.Label6.TabIndex = 297
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Lavender
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Crimson
        Me.Label3.Location = New System.Drawing.Point(25, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Veri Aktarım Dışarı"
        '
        'lblSablon
        '
        Me.lblSablon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSablon.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblSablon.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSablon.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSablon.Location = New System.Drawing.Point(24, 28)
        Me.lblSablon.Name = "lblSablon"
        Me.lblSablon.Size = New System.Drawing.Size(169, 16)
        Me.lblSablon.TabIndex = 12
        Me.lblSablon.TabStop = True
        Me.lblSablon.Text = "Şablon Tanımlama"
        Me.lblSablon.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblSaticiYukle
        '
        Me.lblSaticiYukle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiYukle.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblSaticiYukle.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSaticiYukle.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSaticiYukle.Location = New System.Drawing.Point(24, 51)
        Me.lblSaticiYukle.Name = "lblSaticiYukle"
        Me.lblSaticiYukle.Size = New System.Drawing.Size(169, 16)
        Me.lblSaticiYukle.TabIndex = 11
        Me.lblSaticiYukle.TabStop = True
        Me.lblSaticiYukle.Text = "Satıcı Bilgileri Yükleme"
        Me.lblSaticiYukle.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblOdemeYukleme
        '
        Me.lblOdemeYukleme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblOdemeYukleme.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblOdemeYukleme.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblOdemeYukleme.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOdemeYukleme.Location = New System.Drawing.Point(24, 74)
        Me.lblOdemeYukleme.Name = "lblOdemeYukleme"
        Me.lblOdemeYukleme.Size = New System.Drawing.Size(169, 16)
        Me.lblOdemeYukleme.TabIndex = 10
        Me.lblOdemeYukleme.TabStop = True
        Me.lblOdemeYukleme.Text = "Ödeme Bilgileri Yükleme"
        Me.lblOdemeYukleme.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfAdmin
        '
        Me.tfAdmin.AllowDrop = True
        Me.tfAdmin.BackColor = System.Drawing.Color.Lavender
        Me.tfAdmin.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfAdmin.CaptionHighlightColor = System.Drawing.Color.Red
        Me.tfAdmin.Controls.Add(Me.lblCizgi3)
        Me.tfAdmin.Controls.Add(Me.lblCizgi2)
        Me.tfAdmin.Controls.Add(Me.lblCizgi1)
        Me.tfAdmin.Controls.Add(Me.lblBankSubeDuzelt)
        Me.tfAdmin.Controls.Add(Me.lblBankSubeList)
        Me.tfAdmin.Controls.Add(Me.lblFirmaList)
        Me.tfAdmin.Controls.Add(Me.lblFrmOnayKural)
        Me.tfAdmin.Controls.Add(Me.lblKulOnayYetki)
        Me.tfAdmin.Controls.Add(Me.lblKulYetki)
        Me.tfAdmin.Controls.Add(Me.lblKulList)
        Me.tfAdmin.Controls.Add(Me.lblParametre)
        Me.tfAdmin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tfAdmin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfAdmin.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tfAdmin.Image = CType(resources.GetObject("tfAdmin.Image"), System.Drawing.Image)
        Me.tfAdmin.Location = New System.Drawing.Point(12, 592)
        Me.tfAdmin.Name = "tfAdmin"
        Me.tfAdmin.Size = New System.Drawing.Size(179, 225)
        Me.tfAdmin.TabIndex = 25
        Me.tfAdmin.Text = "Sistem Yönetim"
        '
        'lblCizgi3
        '
        Me.lblCizgi3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi3.BackColor = System.Drawing.Color.White
        Me.lblCizgi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi3.Location = New System.Drawing.Point(0, 126)
        Me.lblCizgi3.Name = "lblCizgi3"
        Me.lblCizgi3.Size = New System.Drawing.Size(175, 2)
        Me.lblCizgi3.TabIndex = 298
        '
        'lblCizgi2
        '
        Me.lblCizgi2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi2.BackColor = System.Drawing.Color.White
        Me.lblCizgi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi2.Location = New System.Drawing.Point(2, 50)
        Me.lblCizgi2.Name = "lblCizgi2"
        Me.lblCizgi2.Size = New System.Drawing.Size(175, 2)
        Me.lblCizgi2.TabIndex = 297
        '
        'lblCizgi1
        '
        Me.lblCizgi1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi1.BackColor = System.Drawing.Color.White
        Me.lblCizgi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblCizgi1.ForeColor = System.Drawing.Color.Black
        Me.lblCizgi1.Location = New System.Drawing.Point(2, 156)
        Me.lblCizgi1.Name = "lblCizgi1"
        Me.lblCizgi1.Size = New System.Drawing.Size(175, 2)
        Me.lblCizgi1.TabIndex = 296
        '
        'lblBankSubeDuzelt
        '
        Me.lblBankSubeDuzelt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankSubeDuzelt.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblBankSubeDuzelt.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblBankSubeDuzelt.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBankSubeDuzelt.Location = New System.Drawing.Point(24, 183)
        Me.lblBankSubeDuzelt.Name = "lblBankSubeDuzelt"
        Me.lblBankSubeDuzelt.Size = New System.Drawing.Size(190, 28)
        Me.lblBankSubeDuzelt.TabIndex = 33
        Me.lblBankSubeDuzelt.TabStop = True
        Me.lblBankSubeDuzelt.Text = "Satıcı / Ödemelerin                   Banka - Şube kodları düzeltme"
        Me.lblBankSubeDuzelt.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblBankSubeList
        '
        Me.lblBankSubeList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankSubeList.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblBankSubeList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblBankSubeList.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBankSubeList.Location = New System.Drawing.Point(24, 161)
        Me.lblBankSubeList.Name = "lblBankSubeList"
        Me.lblBankSubeList.Size = New System.Drawing.Size(160, 16)
        Me.lblBankSubeList.TabIndex = 32
        Me.lblBankSubeList.TabStop = True
        Me.lblBankSubeList.Text = "Banka / Şube Listesi"
        Me.lblBankSubeList.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblFirmaList
        '
        Me.lblFirmaList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblFirmaList.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFirmaList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblFirmaList.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFirmaList.Location = New System.Drawing.Point(24, 8)
        Me.lblFirmaList.Name = "lblFirmaList"
        Me.lblFirmaList.Size = New System.Drawing.Size(160, 16)
        Me.lblFirmaList.TabIndex = 31
        Me.lblFirmaList.TabStop = True
        Me.lblFirmaList.Text = "Firma Tanımları"
        Me.lblFirmaList.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblFrmOnayKural
        '
        Me.lblFrmOnayKural.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblFrmOnayKural.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFrmOnayKural.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblFrmOnayKural.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFrmOnayKural.Location = New System.Drawing.Point(24, 29)
        Me.lblFrmOnayKural.Name = "lblFrmOnayKural"
        Me.lblFrmOnayKural.Size = New System.Drawing.Size(160, 16)
        Me.lblFrmOnayKural.TabIndex = 30
        Me.lblFrmOnayKural.TabStop = True
        Me.lblFrmOnayKural.Text = "Firma Onay Kuralları"
        Me.lblFrmOnayKural.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblKulOnayYetki
        '
        Me.lblKulOnayYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblKulOnayYetki.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblKulOnayYetki.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblKulOnayYetki.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKulOnayYetki.Location = New System.Drawing.Point(24, 106)
        Me.lblKulOnayYetki.Name = "lblKulOnayYetki"
        Me.lblKulOnayYetki.Size = New System.Drawing.Size(160, 16)
        Me.lblKulOnayYetki.TabIndex = 29
        Me.lblKulOnayYetki.TabStop = True
        Me.lblKulOnayYetki.Text = "Kullanıcı Onay Yetkisi"
        Me.lblKulOnayYetki.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblKulYetki
        '
        Me.lblKulYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblKulYetki.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblKulYetki.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblKulYetki.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKulYetki.Location = New System.Drawing.Point(24, 84)
        Me.lblKulYetki.Name = "lblKulYetki"
        Me.lblKulYetki.Size = New System.Drawing.Size(160, 16)
        Me.lblKulYetki.TabIndex = 27
        Me.lblKulYetki.TabStop = True
        Me.lblKulYetki.Text = "Kullanıcı Yetki Tanımları"
        Me.lblKulYetki.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblKulList
        '
        Me.lblKulList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblKulList.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblKulList.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblKulList.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKulList.Location = New System.Drawing.Point(24, 61)
        Me.lblKulList.Name = "lblKulList"
        Me.lblKulList.Size = New System.Drawing.Size(160, 16)
        Me.lblKulList.TabIndex = 26
        Me.lblKulList.TabStop = True
        Me.lblKulList.Text = "Kullanıcı Tanımları"
        Me.lblKulList.VisitedLinkColor = System.Drawing.Color.Red
        '
        'lblParametre
        '
        Me.lblParametre.BackColor = System.Drawing.Color.Transparent
        Me.lblParametre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblParametre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblParametre.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblParametre.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblParametre.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblParametre.Location = New System.Drawing.Point(24, 136)
        Me.lblParametre.Name = "lblParametre"
        Me.lblParametre.Size = New System.Drawing.Size(105, 16)
        Me.lblParametre.TabIndex = 16
        Me.lblParametre.TabStop = True
        Me.lblParametre.Text = "Sistem Tanımları"
        Me.lblParametre.VisitedLinkColor = System.Drawing.Color.Red
        '
        'tfCikis
        '
        Me.tfCikis.AllowDrop = True
        Me.tfCikis.BackColor = System.Drawing.Color.Lavender
        Me.tfCikis.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.tfCikis.CaptionHighlightColor = System.Drawing.Color.White
        Me.tfCikis.Controls.Add(Me.PictureBox4)
        Me.tfCikis.Controls.Add(Me.lblKulSec)
        Me.tfCikis.Controls.Add(Me.PictureBox3)
        Me.tfCikis.Controls.Add(Me.lblFirmaSec)
        Me.tfCikis.Controls.Add(Me.PictureBox10)
        Me.tfCikis.Controls.Add(Me.lblCikis)
        Me.tfCikis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tfCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tfCikis.ForeColor = System.Drawing.Color.DimGray
        Me.tfCikis.Image = CType(resources.GetObject("tfCikis.Image"), System.Drawing.Image)
        Me.tfCikis.Location = New System.Drawing.Point(12, 861)
        Me.tfCikis.Name = "tfCikis"
        Me.tfCikis.Size = New System.Drawing.Size(179, 92)
        Me.tfCikis.TabIndex = 11
        Me.tfCikis.Text = "Çıkış"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 35)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox4.TabIndex = 16
        Me.PictureBox4.TabStop = False
        '
        'lblKulSec
        '
        Me.lblKulSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblKulSec.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblKulSec.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblKulSec.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKulSec.Location = New System.Drawing.Point(24, 37)
        Me.lblKulSec.Name = "lblKulSec"
        Me.lblKulSec.Size = New System.Drawing.Size(160, 16)
        Me.lblKulSec.TabIndex = 15
        Me.lblKulSec.TabStop = True
        Me.lblKulSec.Text = "Kullanıcı Seç"
        Me.lblKulSec.VisitedLinkColor = System.Drawing.Color.Red
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 9)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        'lblFirmaSec
        '
        Me.lblFirmaSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblFirmaSec.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblFirmaSec.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblFirmaSec.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFirmaSec.Location = New System.Drawing.Point(24, 12)
        Me.lblFirmaSec.Name = "lblFirmaSec"
        Me.lblFirmaSec.Size = New System.Drawing.Size(160, 16)
        Me.lblFirmaSec.TabIndex = 13
        Me.lblFirmaSec.TabStop = True
        Me.lblFirmaSec.Text = "Firma Seç"
        Me.lblFirmaSec.VisitedLinkColor = System.Drawing.Color.Red
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(6, 62)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox10.TabIndex = 8
        Me.PictureBox10.TabStop = False
        '
        'lblCikis
        '
        Me.lblCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblCikis.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblCikis.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblCikis.LinkColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCikis.Location = New System.Drawing.Point(24, 62)
        Me.lblCikis.Name = "lblCikis"
        Me.lblCikis.Size = New System.Drawing.Size(160, 16)
        Me.lblCikis.TabIndex = 7
        Me.lblCikis.TabStop = True
        Me.lblCikis.Text = "Çıkış"
        Me.lblCikis.VisitedLinkColor = System.Drawing.Color.Red
        '
        'NotificationWindow1
        '
        Me.NotificationWindow1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.Color.White, System.Drawing.Color.White)
        Me.NotificationWindow1.BottomImage = CType(resources.GetObject("NotificationWindow1.BottomImage"), System.Drawing.Image)
        Me.NotificationWindow1.CloseButton = True
        Me.NotificationWindow1.CornerImage = CType(resources.GetObject("NotificationWindow1.CornerImage"), System.Drawing.Image)
        Me.NotificationWindow1.DefaultText = Nothing
        Me.NotificationWindow1.DefaultTimeout = 1500
        Me.NotificationWindow1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.NotificationWindow1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NotificationWindow1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotificationWindow1.ShowStyle = VbPowerPack.NotificationShowStyle.FadeInFadeOut
        '
        'BlendPanel2
        '
        Me.BlendPanel2.BackColor = System.Drawing.Color.Salmon
        Me.BlendPanel2.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.Color.Red, System.Drawing.Color.MistyRose)
        Me.BlendPanel2.Controls.Add(Me.lblVersiyon)
        Me.BlendPanel2.Controls.Add(Me.Label7)
        Me.BlendPanel2.Controls.Add(Me.lblKulAd)
        Me.BlendPanel2.Controls.Add(Me.lblDovizRef)
        Me.BlendPanel2.Controls.Add(Me.lblHesap)
        Me.BlendPanel2.Controls.Add(Me.lblSubeKod)
        Me.BlendPanel2.Controls.Add(Me.lblFirmaRef)
        Me.BlendPanel2.Controls.Add(Me.Label4)
        Me.BlendPanel2.Controls.Add(Me.Label2)
        Me.BlendPanel2.Controls.Add(Me.Label5)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel2.ForeColor = System.Drawing.Color.White
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(1016, 34)
        Me.BlendPanel2.TabIndex = 5
        '
        'lblVersiyon
        '
        Me.lblVersiyon.BackColor = System.Drawing.Color.Transparent
        Me.lblVersiyon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblVersiyon.ForeColor = System.Drawing.Color.White
        Me.lblVersiyon.Location = New System.Drawing.Point(940, 3)
        Me.lblVersiyon.Name = "lblVersiyon"
        Me.lblVersiyon.Size = New System.Drawing.Size(70, 27)
        Me.lblVersiyon.TabIndex = 254
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 16)
        Me.Label7.TabIndex = 253
        Me.Label7.Text = "Kullanıcı"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblKulAd
        '
        Me.lblKulAd.BackColor = System.Drawing.Color.Transparent
        Me.lblKulAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblKulAd.ForeColor = System.Drawing.Color.White
        Me.lblKulAd.Location = New System.Drawing.Point(72, 12)
        Me.lblKulAd.Name = "lblKulAd"
        Me.lblKulAd.Size = New System.Drawing.Size(120, 16)
        Me.lblKulAd.TabIndex = 252
        '
        'lblDovizRef
        '
        Me.lblDovizRef.BackColor = System.Drawing.Color.Transparent
        Me.lblDovizRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblDovizRef.ForeColor = System.Drawing.Color.White
        Me.lblDovizRef.Location = New System.Drawing.Point(901, 12)
        Me.lblDovizRef.Name = "lblDovizRef"
        Me.lblDovizRef.Size = New System.Drawing.Size(32, 16)
        Me.lblDovizRef.TabIndex = 251
        '
        'lblHesap
        '
        Me.lblHesap.BackColor = System.Drawing.Color.Transparent
        Me.lblHesap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHesap.ForeColor = System.Drawing.Color.White
        Me.lblHesap.Location = New System.Drawing.Point(730, 12)
        Me.lblHesap.Name = "lblHesap"
        Me.lblHesap.Size = New System.Drawing.Size(193, 16)
        Me.lblHesap.TabIndex = 250
        '
        'lblSubeKod
        '
        Me.lblSubeKod.BackColor = System.Drawing.Color.Transparent
        Me.lblSubeKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSubeKod.ForeColor = System.Drawing.Color.White
        Me.lblSubeKod.Location = New System.Drawing.Point(480, 12)
        Me.lblSubeKod.Name = "lblSubeKod"
        Me.lblSubeKod.Size = New System.Drawing.Size(192, 16)
        Me.lblSubeKod.TabIndex = 249
        '
        'lblFirmaRef
        '
        Me.lblFirmaRef.BackColor = System.Drawing.Color.Transparent
        Me.lblFirmaRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblFirmaRef.ForeColor = System.Drawing.Color.White
        Me.lblFirmaRef.Location = New System.Drawing.Point(277, 12)
        Me.lblFirmaRef.Name = "lblFirmaRef"
        Me.lblFirmaRef.Size = New System.Drawing.Size(155, 16)
        Me.lblFirmaRef.TabIndex = 248
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(443, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 16)
        Me.Label4.TabIndex = 246
        Me.Label4.Text = "Şube"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(229, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 245
        Me.Label2.Text = "Firma"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(684, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 247
        Me.Label5.Text = "Hesap"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = False
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = ""
        '
        'frmAnaMenu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.lblCikis
        Me.ClientSize = New System.Drawing.Size(1016, 733)
        Me.Controls.Add(Me.tpMenu)
        Me.Controls.Add(Me.TaskPane2)
        Me.Controls.Add(Me.BlendPanel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmAnaMenu"
        Me.Text = "Demofin Toplu Ödeme Programı "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TaskPane2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMenu.ResumeLayout(False)
        Me.tfOdeme.ResumeLayout(False)
        Me.tfSatici.ResumeLayout(False)
        Me.tfRapor.ResumeLayout(False)
        Me.tfOnayYetki.ResumeLayout(False)
        Me.tfExport.ResumeLayout(False)
        Me.tfAdmin.ResumeLayout(False)
        Me.tfCikis.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BlendPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
