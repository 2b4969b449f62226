<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKulYetkiTanim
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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkSecKaldirYM As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tvYetkiMatrix As System.Windows.Forms.TreeView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkSecKaldirKY As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tvKulYetki As System.Windows.Forms.TreeView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnCikar As System.Windows.Forms.Button
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbKulRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkSecKaldirYM = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tvYetkiMatrix = New System.Windows.Forms.TreeView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkSecKaldirKY = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tvKulYetki = New System.Windows.Forms.TreeView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnCikar = New System.Windows.Forms.Button
        Me.btnEkle = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbKulRef = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 537)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 52)
        Me.Panel2.TabIndex = 51
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(588, 13)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 1
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(680, 13)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.chkSecKaldirYM)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.tvYetkiMatrix)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 86)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(322, 451)
        Me.Panel3.TabIndex = 53
        '
        'chkSecKaldirYM
        '
        Me.chkSecKaldirYM.BackColor = System.Drawing.Color.Transparent
        Me.chkSecKaldirYM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldirYM.ForeColor = System.Drawing.Color.Black
        Me.chkSecKaldirYM.Location = New System.Drawing.Point(9, 12)
        Me.chkSecKaldirYM.Name = "chkSecKaldirYM"
        Me.chkSecKaldirYM.Size = New System.Drawing.Size(81, 17)
        Me.chkSecKaldirYM.TabIndex = 53
        Me.chkSecKaldirYM.TabStop = False
        Me.chkSecKaldirYM.Text = "Seç/Kaldır"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(104, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 18)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Yetki Listesi"
        '
        'tvYetkiMatrix
        '
        Me.tvYetkiMatrix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvYetkiMatrix.BackColor = System.Drawing.Color.White
        Me.tvYetkiMatrix.CheckBoxes = True
        Me.tvYetkiMatrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tvYetkiMatrix.ImageIndex = -1
        Me.tvYetkiMatrix.Location = New System.Drawing.Point(9, 34)
        Me.tvYetkiMatrix.Name = "tvYetkiMatrix"
        Me.tvYetkiMatrix.SelectedImageIndex = -1
        Me.tvYetkiMatrix.Size = New System.Drawing.Size(297, 402)
        Me.tvYetkiMatrix.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.chkSecKaldirKY)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.tvKulYetki)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel4.Location = New System.Drawing.Point(462, 86)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(322, 451)
        Me.Panel4.TabIndex = 54
        '
        'chkSecKaldirKY
        '
        Me.chkSecKaldirKY.BackColor = System.Drawing.Color.Transparent
        Me.chkSecKaldirKY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldirKY.ForeColor = System.Drawing.Color.Black
        Me.chkSecKaldirKY.Location = New System.Drawing.Point(13, 12)
        Me.chkSecKaldirKY.Name = "chkSecKaldirKY"
        Me.chkSecKaldirKY.Size = New System.Drawing.Size(81, 16)
        Me.chkSecKaldirKY.TabIndex = 54
        Me.chkSecKaldirKY.TabStop = False
        Me.chkSecKaldirKY.Text = "Seç/Kaldır"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(104, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 18)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Tanımlanan Yetkiler"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tvKulYetki
        '
        Me.tvKulYetki.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvKulYetki.BackColor = System.Drawing.Color.White
        Me.tvKulYetki.CheckBoxes = True
        Me.tvKulYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tvKulYetki.ImageIndex = -1
        Me.tvKulYetki.Location = New System.Drawing.Point(13, 34)
        Me.tvKulYetki.Name = "tvKulYetki"
        Me.tvKulYetki.SelectedImageIndex = -1
        Me.tvKulYetki.Size = New System.Drawing.Size(297, 402)
        Me.tvKulYetki.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.btnCikar)
        Me.Panel5.Controls.Add(Me.btnEkle)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel5.Location = New System.Drawing.Point(322, 86)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(140, 451)
        Me.Panel5.TabIndex = 55
        '
        'btnCikar
        '
        Me.btnCikar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCikar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCikar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikar.ForeColor = System.Drawing.Color.Black
        Me.btnCikar.Location = New System.Drawing.Point(25, 144)
        Me.btnCikar.Name = "btnCikar"
        Me.btnCikar.Size = New System.Drawing.Size(80, 20)
        Me.btnCikar.TabIndex = 50
        Me.btnCikar.TabStop = False
        Me.btnCikar.Text = "<  Çıkar"
        '
        'btnEkle
        '
        Me.btnEkle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnEkle.BackColor = System.Drawing.Color.Gainsboro
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.ForeColor = System.Drawing.Color.Black
        Me.btnEkle.Location = New System.Drawing.Point(25, 120)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(80, 20)
        Me.btnEkle.TabIndex = 49
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "> Ekle"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label8)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(784, 25)
        Me.BlendPanel1.TabIndex = 56
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(780, 21)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Kullanıcı Yetki Tanımları"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.cbKulRef)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.cbFirma)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel6.Location = New System.Drawing.Point(0, 25)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(784, 61)
        Me.Panel6.TabIndex = 58
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(326, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(440, 40)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Kullanım Yetkileri her Firma ve Kullanıcı için ayrı tanımlanır."
        '
        'cbKulRef
        '
        Me.cbKulRef.BackColor = System.Drawing.Color.White
        Me.cbKulRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKulRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbKulRef.Location = New System.Drawing.Point(86, 6)
        Me.cbKulRef.Name = "cbKulRef"
        Me.cbKulRef.Size = New System.Drawing.Size(149, 22)
        Me.cbKulRef.TabIndex = 54
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 16)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Kullanıcılar"
        '
        'cbFirma
        '
        Me.cbFirma.BackColor = System.Drawing.Color.White
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.Location = New System.Drawing.Point(86, 29)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(227, 22)
        Me.cbFirma.TabIndex = 55
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(14, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Firmalar"
        '
        'frmKulYetkiTanim
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(784, 589)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Name = "frmKulYetkiTanim"
        Me.Text = "Kullanıcılara Kullanım Yetkilerinin Tanıtıldığı Ekran"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
