<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdeme_Delimited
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

    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbSablon As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDosya As System.Windows.Forms.TextBox
    Friend WithEvents btnDosya As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbAktarim As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaticiHesap As System.Windows.Forms.CheckBox
    Friend WithEvents chkSatici As System.Windows.Forms.CheckBox
    Friend WithEvents gbAyirac As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiger As System.Windows.Forms.TextBox
    Friend WithEvents gbDosyaTip As System.Windows.Forms.GroupBox
    Friend WithEvents rbFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbDelim As System.Windows.Forms.RadioButton
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents rbDiger As System.Windows.Forms.RadioButton
    Friend WithEvents rbBosluk As System.Windows.Forms.RadioButton
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdeme_Delimited))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvOdeme = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKaydet = New System.Windows.Forms.Button()
        Me.btnCikis = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbSablon = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDosya = New System.Windows.Forms.TextBox()
        Me.btnDosya = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbAktarim = New System.Windows.Forms.GroupBox()
        Me.chkSatici = New System.Windows.Forms.CheckBox()
        Me.chkSaticiHesap = New System.Windows.Forms.CheckBox()
        Me.gbAyirac = New System.Windows.Forms.GroupBox()
        Me.rbDiger = New System.Windows.Forms.RadioButton()
        Me.rbBosluk = New System.Windows.Forms.RadioButton()
        Me.rbTab = New System.Windows.Forms.RadioButton()
        Me.txtDiger = New System.Windows.Forms.TextBox()
        Me.gbDosyaTip = New System.Windows.Forms.GroupBox()
        Me.rbFixed = New System.Windows.Forms.RadioButton()
        Me.rbDelim = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbAktarim.SuspendLayout()
        Me.gbAyirac.SuspendLayout()
        Me.gbDosyaTip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.Aqua)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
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
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ödeme Yükleme - Ayıraçlı (Delimited)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvOdeme
        '
        Me.lvOdeme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdeme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdeme.FullRowSelect = True
        Me.lvOdeme.GridLines = True
        Me.lvOdeme.HideSelection = False
        Me.lvOdeme.Location = New System.Drawing.Point(0, 80)
        Me.lvOdeme.MultiSelect = False
        Me.lvOdeme.Name = "lvOdeme"
        Me.lvOdeme.Size = New System.Drawing.Size(776, 346)
        Me.lvOdeme.SmallImageList = Me.ImageList1
        Me.lvOdeme.TabIndex = 16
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
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 514)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(776, 52)
        Me.Panel2.TabIndex = 57
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(578, 16)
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
        Me.btnCikis.Location = New System.Drawing.Point(675, 16)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 12
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cbSablon)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDosya)
        Me.Panel1.Controls.Add(Me.btnDosya)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 55)
        Me.Panel1.TabIndex = 66
        '
        'cbSablon
        '
        Me.cbSablon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSablon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSablon.Location = New System.Drawing.Point(53, 18)
        Me.cbSablon.Name = "cbSablon"
        Me.cbSablon.Size = New System.Drawing.Size(208, 22)
        Me.cbSablon.TabIndex = 69
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 22)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Şablon"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDosya
        '
        Me.txtDosya.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDosya.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtDosya.Location = New System.Drawing.Point(294, 18)
        Me.txtDosya.Name = "txtDosya"
        Me.txtDosya.Size = New System.Drawing.Size(400, 20)
        Me.txtDosya.TabIndex = 67
        '
        'btnDosya
        '
        Me.btnDosya.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDosya.BackColor = System.Drawing.SystemColors.Control
        Me.btnDosya.Enabled = False
        Me.btnDosya.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDosya.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDosya.Location = New System.Drawing.Point(704, 18)
        Me.btnDosya.Name = "btnDosya"
        Me.btnDosya.Size = New System.Drawing.Size(54, 24)
        Me.btnDosya.TabIndex = 66
        Me.btnDosya.Text = "Dosya"
        Me.btnDosya.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.gbAktarim)
        Me.Panel3.Controls.Add(Me.gbAyirac)
        Me.Panel3.Controls.Add(Me.gbDosyaTip)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 426)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(776, 88)
        Me.Panel3.TabIndex = 67
        '
        'gbAktarim
        '
        Me.gbAktarim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAktarim.BackColor = System.Drawing.SystemColors.Control
        Me.gbAktarim.Controls.Add(Me.chkSatici)
        Me.gbAktarim.Controls.Add(Me.chkSaticiHesap)
        Me.gbAktarim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbAktarim.ForeColor = System.Drawing.Color.Black
        Me.gbAktarim.Location = New System.Drawing.Point(464, 7)
        Me.gbAktarim.Name = "gbAktarim"
        Me.gbAktarim.Size = New System.Drawing.Size(296, 68)
        Me.gbAktarim.TabIndex = 63
        Me.gbAktarim.TabStop = False
        Me.gbAktarim.Text = "Aktarım Seçenekleri"
        '
        'chkSatici
        '
        Me.chkSatici.Checked = True
        Me.chkSatici.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSatici.Location = New System.Drawing.Point(16, 18)
        Me.chkSatici.Name = "chkSatici"
        Me.chkSatici.Size = New System.Drawing.Size(216, 20)
        Me.chkSatici.TabIndex = 24
        Me.chkSatici.Text = "Sistemde Olmayan Satıcılarıda Yükle"
        '
        'chkSaticiHesap
        '
        Me.chkSaticiHesap.Checked = True
        Me.chkSaticiHesap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaticiHesap.Location = New System.Drawing.Point(16, 38)
        Me.chkSaticiHesap.Name = "chkSaticiHesap"
        Me.chkSaticiHesap.Size = New System.Drawing.Size(259, 22)
        Me.chkSaticiHesap.TabIndex = 25
        Me.chkSaticiHesap.Text = "Sistemde Olmayan Satıcı Hesaplarınıda Yükle"
        '
        'gbAyirac
        '
        Me.gbAyirac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbAyirac.BackColor = System.Drawing.SystemColors.Control
        Me.gbAyirac.Controls.Add(Me.rbDiger)
        Me.gbAyirac.Controls.Add(Me.rbBosluk)
        Me.gbAyirac.Controls.Add(Me.rbTab)
        Me.gbAyirac.Controls.Add(Me.txtDiger)
        Me.gbAyirac.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbAyirac.ForeColor = System.Drawing.Color.Black
        Me.gbAyirac.Location = New System.Drawing.Point(198, 7)
        Me.gbAyirac.Name = "gbAyirac"
        Me.gbAyirac.Size = New System.Drawing.Size(234, 68)
        Me.gbAyirac.TabIndex = 62
        Me.gbAyirac.TabStop = False
        Me.gbAyirac.Text = "Ayıraç"
        '
        'rbDiger
        '
        Me.rbDiger.Checked = True
        Me.rbDiger.Location = New System.Drawing.Point(143, 33)
        Me.rbDiger.Name = "rbDiger"
        Me.rbDiger.Size = New System.Drawing.Size(49, 16)
        Me.rbDiger.TabIndex = 37
        Me.rbDiger.TabStop = True
        Me.rbDiger.Text = "Diğer"
        '
        'rbBosluk
        '
        Me.rbBosluk.Location = New System.Drawing.Point(73, 33)
        Me.rbBosluk.Name = "rbBosluk"
        Me.rbBosluk.Size = New System.Drawing.Size(59, 16)
        Me.rbBosluk.TabIndex = 36
        Me.rbBosluk.Text = "Boşluk"
        '
        'rbTab
        '
        Me.rbTab.Location = New System.Drawing.Point(14, 33)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(43, 16)
        Me.rbTab.TabIndex = 34
        Me.rbTab.Text = "Tab"
        '
        'txtDiger
        '
        Me.txtDiger.Location = New System.Drawing.Point(197, 31)
        Me.txtDiger.MaxLength = 1
        Me.txtDiger.Name = "txtDiger"
        Me.txtDiger.Size = New System.Drawing.Size(18, 20)
        Me.txtDiger.TabIndex = 29
        Me.txtDiger.Text = ";"
        Me.txtDiger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbDosyaTip
        '
        Me.gbDosyaTip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbDosyaTip.BackColor = System.Drawing.SystemColors.Control
        Me.gbDosyaTip.Controls.Add(Me.rbFixed)
        Me.gbDosyaTip.Controls.Add(Me.rbDelim)
        Me.gbDosyaTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbDosyaTip.ForeColor = System.Drawing.Color.Black
        Me.gbDosyaTip.Location = New System.Drawing.Point(7, 7)
        Me.gbDosyaTip.Name = "gbDosyaTip"
        Me.gbDosyaTip.Size = New System.Drawing.Size(157, 68)
        Me.gbDosyaTip.TabIndex = 61
        Me.gbDosyaTip.TabStop = False
        Me.gbDosyaTip.Text = "Dosya Tipi"
        '
        'rbFixed
        '
        Me.rbFixed.Location = New System.Drawing.Point(11, 40)
        Me.rbFixed.Name = "rbFixed"
        Me.rbFixed.Size = New System.Drawing.Size(141, 23)
        Me.rbFixed.TabIndex = 19
        Me.rbFixed.Text = "Sabit Uzunluklu (Fixed)"
        '
        'rbDelim
        '
        Me.rbDelim.Checked = True
        Me.rbDelim.Location = New System.Drawing.Point(12, 16)
        Me.rbDelim.Name = "rbDelim"
        Me.rbDelim.Size = New System.Drawing.Size(132, 23)
        Me.rbDelim.TabIndex = 18
        Me.rbDelim.TabStop = True
        Me.rbDelim.Text = "Ayıraçlı (Delimited)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(324, 183)
        Me.TextBox1.MaxLength = 9999999
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(372, 194)
        Me.TextBox1.TabIndex = 68
        Me.TextBox1.Visible = False
        '
        'frmOdeme_Delimited
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(776, 566)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lvOdeme)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdeme_Delimited"
        Me.Text = "Ödeme Yükleme - Ayıraçlı (Delimited)"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.gbAktarim.ResumeLayout(False)
        Me.gbAyirac.ResumeLayout(False)
        Me.gbAyirac.PerformLayout()
        Me.gbDosyaTip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
