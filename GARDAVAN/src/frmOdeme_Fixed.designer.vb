Partial Class frmOdeme_Fixed
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gbAktarim As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaticiHesap As System.Windows.Forms.CheckBox
    Friend WithEvents chkSatici As System.Windows.Forms.CheckBox
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents cbSablon As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdeme_Fixed))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbSablon = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbAktarim = New System.Windows.Forms.GroupBox
        Me.chkSaticiHesap = New System.Windows.Forms.CheckBox
        Me.chkSatici = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lvOdeme = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BlendPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbAktarim.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(776, 25)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(772, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ödeme Yükleme - Sabit Uzunluklu (Fixed)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.MistyRose
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.btnKaydet)
        Me.Panel3.Controls.Add(Me.btnCikis)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 510)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(776, 56)
        Me.Panel3.TabIndex = 58
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(583, 17)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 11
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        Me.btnKaydet.UseVisualStyleBackColor = False
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(672, 17)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 13
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cbSablon)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.gbAktarim)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 79)
        Me.Panel1.TabIndex = 59
        '
        'cbSablon
        '
        Me.cbSablon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSablon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSablon.Location = New System.Drawing.Point(16, 29)
        Me.cbSablon.Name = "cbSablon"
        Me.cbSablon.Size = New System.Drawing.Size(238, 22)
        Me.cbSablon.TabIndex = 63
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Şablon"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbAktarim
        '
        Me.gbAktarim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAktarim.BackColor = System.Drawing.SystemColors.Control
        Me.gbAktarim.Controls.Add(Me.chkSaticiHesap)
        Me.gbAktarim.Controls.Add(Me.chkSatici)
        Me.gbAktarim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbAktarim.Location = New System.Drawing.Point(480, 7)
        Me.gbAktarim.Name = "gbAktarim"
        Me.gbAktarim.Size = New System.Drawing.Size(280, 60)
        Me.gbAktarim.TabIndex = 61
        Me.gbAktarim.TabStop = False
        Me.gbAktarim.Text = "Aktarım Seçenekleri"
        '
        'chkSaticiHesap
        '
        Me.chkSaticiHesap.Checked = True
        Me.chkSaticiHesap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaticiHesap.Location = New System.Drawing.Point(16, 35)
        Me.chkSaticiHesap.Name = "chkSaticiHesap"
        Me.chkSaticiHesap.Size = New System.Drawing.Size(259, 22)
        Me.chkSaticiHesap.TabIndex = 25
        Me.chkSaticiHesap.Text = "Sistemde Olmayan Satıcı Hesaplarınıda  Yükle"
        '
        'chkSatici
        '
        Me.chkSatici.Checked = True
        Me.chkSatici.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSatici.Location = New System.Drawing.Point(16, 15)
        Me.chkSatici.Name = "chkSatici"
        Me.chkSatici.Size = New System.Drawing.Size(224, 20)
        Me.chkSatici.TabIndex = 24
        Me.chkSatici.Text = "Sistemde Olmayan Satıcılarıda Yükle"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lvOdeme)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(776, 406)
        Me.Panel2.TabIndex = 60
        '
        'lvOdeme
        '
        Me.lvOdeme.AllowColumnReorder = True
        Me.lvOdeme.BackColor = System.Drawing.Color.White
        Me.lvOdeme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(0, 0)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(776, 406)
        Me.lvOdeme.SmallImageList = Me.ImageList1
        Me.lvOdeme.TabIndex = 3
        Me.lvOdeme.UseCompatibleStateImageBehavior = False
        Me.lvOdeme.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmOdeme_Fixed
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(776, 566)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdeme_Fixed"
        Me.Text = "Ödeme Yükleme - Sabit Uzunluklu (Fixed)"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbAktarim.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
