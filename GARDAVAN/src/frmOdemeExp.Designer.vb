Partial Class frmOdemeExp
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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents gbAyirac As System.Windows.Forms.GroupBox
    Friend WithEvents rbDiger As System.Windows.Forms.RadioButton
    Friend WithEvents rbBosluk As System.Windows.Forms.RadioButton
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents txtDiger As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOdemeRef As System.Windows.Forms.TextBox
    Friend WithEvents gbDosyaTip As System.Windows.Forms.GroupBox
    Friend WithEvents rbFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbDelim As System.Windows.Forms.RadioButton
    Friend WithEvents btnDosya As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtOdemeTarih1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtOdemeTarih2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbXml As System.Windows.Forms.GroupBox
    Friend WithEvents rbFis2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFis1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbFis3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnDosyaXml As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOdemeExp))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnDosya = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbAyirac = New System.Windows.Forms.GroupBox
        Me.rbDiger = New System.Windows.Forms.RadioButton
        Me.rbBosluk = New System.Windows.Forms.RadioButton
        Me.rbTab = New System.Windows.Forms.RadioButton
        Me.txtDiger = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOdemeRef = New System.Windows.Forms.TextBox
        Me.gbDosyaTip = New System.Windows.Forms.GroupBox
        Me.rbFixed = New System.Windows.Forms.RadioButton
        Me.rbDelim = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtOdemeTarih1 = New System.Windows.Forms.DateTimePicker
        Me.dtOdemeTarih2 = New System.Windows.Forms.DateTimePicker
        Me.gbXml = New System.Windows.Forms.GroupBox
        Me.rbFis3 = New System.Windows.Forms.RadioButton
        Me.rbFis2 = New System.Windows.Forms.RadioButton
        Me.rbFis1 = New System.Windows.Forms.RadioButton
        Me.btnDosyaXml = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.gbAyirac.SuspendLayout()
        Me.gbDosyaTip.SuspendLayout()
        Me.gbXml.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnDosya)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 356)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(480, 50)
        Me.Panel2.TabIndex = 105
        '
        'btnDosya
        '
        Me.btnDosya.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDosya.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDosya.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDosya.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDosya.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDosya.ForeColor = System.Drawing.Color.Black
        Me.btnDosya.Location = New System.Drawing.Point(264, 11)
        Me.btnDosya.Name = "btnDosya"
        Me.btnDosya.Size = New System.Drawing.Size(112, 25)
        Me.btnDosya.TabIndex = 5
        Me.btnDosya.TabStop = False
        Me.btnDosya.Text = "&Dosya Oluştur"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(392, 11)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 4
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(480, 25)
        Me.BlendPanel1.TabIndex = 106
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(476, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ödeme Bilgileri Aktarım"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbAyirac
        '
        Me.gbAyirac.BackColor = System.Drawing.SystemColors.Control
        Me.gbAyirac.Controls.Add(Me.rbDiger)
        Me.gbAyirac.Controls.Add(Me.rbBosluk)
        Me.gbAyirac.Controls.Add(Me.rbTab)
        Me.gbAyirac.Controls.Add(Me.txtDiger)
        Me.gbAyirac.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbAyirac.Location = New System.Drawing.Point(200, 129)
        Me.gbAyirac.Name = "gbAyirac"
        Me.gbAyirac.Size = New System.Drawing.Size(246, 66)
        Me.gbAyirac.TabIndex = 107
        Me.gbAyirac.TabStop = False
        Me.gbAyirac.Text = "Ayıraç"
        '
        'rbDiger
        '
        Me.rbDiger.Checked = True
        Me.rbDiger.Location = New System.Drawing.Point(150, 32)
        Me.rbDiger.Name = "rbDiger"
        Me.rbDiger.Size = New System.Drawing.Size(49, 16)
        Me.rbDiger.TabIndex = 33
        Me.rbDiger.TabStop = True
        Me.rbDiger.Text = "Diğer"
        '
        'rbBosluk
        '
        Me.rbBosluk.Location = New System.Drawing.Point(73, 32)
        Me.rbBosluk.Name = "rbBosluk"
        Me.rbBosluk.Size = New System.Drawing.Size(64, 16)
        Me.rbBosluk.TabIndex = 32
        Me.rbBosluk.Text = "Boşluk"
        '
        'rbTab
        '
        Me.rbTab.Location = New System.Drawing.Point(16, 32)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(43, 16)
        Me.rbTab.TabIndex = 30
        Me.rbTab.Text = "Tab"
        '
        'txtDiger
        '
        Me.txtDiger.Location = New System.Drawing.Point(201, 31)
        Me.txtDiger.MaxLength = 1
        Me.txtDiger.Name = "txtDiger"
        Me.txtDiger.Size = New System.Drawing.Size(18, 20)
        Me.txtDiger.TabIndex = 29
        Me.txtDiger.Text = ";"
        Me.txtDiger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Ödeme No"
        '
        'txtOdemeRef
        '
        Me.txtOdemeRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOdemeRef.Location = New System.Drawing.Point(16, 64)
        Me.txtOdemeRef.Name = "txtOdemeRef"
        Me.txtOdemeRef.Size = New System.Drawing.Size(65, 21)
        Me.txtOdemeRef.TabIndex = 0
        Me.txtOdemeRef.Text = ""
        '
        'gbDosyaTip
        '
        Me.gbDosyaTip.BackColor = System.Drawing.SystemColors.Control
        Me.gbDosyaTip.Controls.Add(Me.rbFixed)
        Me.gbDosyaTip.Controls.Add(Me.rbDelim)
        Me.gbDosyaTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbDosyaTip.Location = New System.Drawing.Point(16, 129)
        Me.gbDosyaTip.Name = "gbDosyaTip"
        Me.gbDosyaTip.Size = New System.Drawing.Size(157, 66)
        Me.gbDosyaTip.TabIndex = 110
        Me.gbDosyaTip.TabStop = False
        Me.gbDosyaTip.Text = "Dosya Tipi"
        '
        'rbFixed
        '
        Me.rbFixed.Location = New System.Drawing.Point(11, 38)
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightGray
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(200, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 17)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Ödeme Tarih Aralığı"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(480, 79)
        Me.Label4.TabIndex = 114
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(126, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 16)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "veya"
        '
        'dtOdemeTarih1
        '
        Me.dtOdemeTarih1.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih1.Location = New System.Drawing.Point(200, 64)
        Me.dtOdemeTarih1.Name = "dtOdemeTarih1"
        Me.dtOdemeTarih1.ShowCheckBox = True
        Me.dtOdemeTarih1.Size = New System.Drawing.Size(121, 20)
        Me.dtOdemeTarih1.TabIndex = 116
        Me.dtOdemeTarih1.Value = New Date(2006, 6, 5, 0, 0, 0, 0)
        '
        'dtOdemeTarih2
        '
        Me.dtOdemeTarih2.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih2.Location = New System.Drawing.Point(324, 64)
        Me.dtOdemeTarih2.Name = "dtOdemeTarih2"
        Me.dtOdemeTarih2.ShowCheckBox = True
        Me.dtOdemeTarih2.Size = New System.Drawing.Size(121, 20)
        Me.dtOdemeTarih2.TabIndex = 117
        Me.dtOdemeTarih2.Value = New Date(2006, 6, 5, 0, 0, 0, 0)
        '
        'gbXml
        '
        Me.gbXml.BackColor = System.Drawing.SystemColors.Control
        Me.gbXml.Controls.Add(Me.rbFis3)
        Me.gbXml.Controls.Add(Me.rbFis2)
        Me.gbXml.Controls.Add(Me.rbFis1)
        Me.gbXml.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.gbXml.Location = New System.Drawing.Point(16, 232)
        Me.gbXml.Name = "gbXml"
        Me.gbXml.Size = New System.Drawing.Size(232, 96)
        Me.gbXml.TabIndex = 118
        Me.gbXml.TabStop = False
        Me.gbXml.Text = "Logo Gönderilen Havale (xml) dosyası"
        '
        'rbFis3
        '
        Me.rbFis3.Location = New System.Drawing.Point(11, 68)
        Me.rbFis3.Name = "rbFis3"
        Me.rbFis3.Size = New System.Drawing.Size(205, 23)
        Me.rbFis3.TabIndex = 20
        Me.rbFis3.Text = "Her hareket için bir fiş"
        '
        'rbFis2
        '
        Me.rbFis2.Location = New System.Drawing.Point(11, 45)
        Me.rbFis2.Name = "rbFis2"
        Me.rbFis2.Size = New System.Drawing.Size(205, 23)
        Me.rbFis2.TabIndex = 19
        Me.rbFis2.Text = "Her Ödemedeki her cari için bir fiş"
        '
        'rbFis1
        '
        Me.rbFis1.Checked = True
        Me.rbFis1.Location = New System.Drawing.Point(12, 22)
        Me.rbFis1.Name = "rbFis1"
        Me.rbFis1.Size = New System.Drawing.Size(164, 23)
        Me.rbFis1.TabIndex = 18
        Me.rbFis1.TabStop = True
        Me.rbFis1.Text = "Her Ödeme bir fiş"
        '
        'btnDosyaXml
        '
        Me.btnDosyaXml.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDosyaXml.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDosyaXml.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDosyaXml.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDosyaXml.ForeColor = System.Drawing.Color.Black
        Me.btnDosyaXml.Location = New System.Drawing.Point(248, 286)
        Me.btnDosyaXml.Name = "btnDosyaXml"
        Me.btnDosyaXml.Size = New System.Drawing.Size(104, 40)
        Me.btnDosyaXml.TabIndex = 119
        Me.btnDosyaXml.TabStop = False
        Me.btnDosyaXml.Text = "            XML             Dosya Oluştur"
        '
        'frmOdemeExp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(480, 406)
        Me.Controls.Add(Me.btnDosyaXml)
        Me.Controls.Add(Me.gbXml)
        Me.Controls.Add(Me.dtOdemeTarih2)
        Me.Controls.Add(Me.dtOdemeTarih1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.gbDosyaTip)
        Me.Controls.Add(Me.txtOdemeRef)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbAyirac)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdemeExp"
        Me.Text = "Ödeme Bilgilerini Dışarı Alma"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.gbAyirac.ResumeLayout(False)
        Me.gbDosyaTip.ResumeLayout(False)
        Me.gbXml.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
