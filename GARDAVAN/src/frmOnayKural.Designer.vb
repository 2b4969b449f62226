<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnayKural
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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tvOnayMatrix As System.Windows.Forms.TreeView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvOnayKural As System.Windows.Forms.ListView
    Friend WithEvents chOnayAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIsaret As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayLimit As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbOnaySeviye As System.Windows.Forms.ComboBox
    Friend WithEvents btnCikar As System.Windows.Forms.Button
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents chkSecKaldirOM As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecKaldirOK As System.Windows.Forms.CheckBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOnayLimitX As System.Windows.Forms.TextBox
    Friend WithEvents txtOnayLimit As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbOdeme As System.Windows.Forms.RadioButton
    Friend WithEvents rbSatici As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOnayKural))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkSecKaldirOM = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tvOnayMatrix = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbOdeme = New System.Windows.Forms.RadioButton
        Me.rbSatici = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkSecKaldirOK = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lvOnayKural = New System.Windows.Forms.ListView
        Me.chOnayAd = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRef = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRef = New System.Windows.Forms.ColumnHeader
        Me.chIsaret = New System.Windows.Forms.ColumnHeader
        Me.chOnayLimit = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRef = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeAd = New System.Windows.Forms.ColumnHeader
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtOnayLimit = New Shorty.Windows.Forms.NumericTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbOnaySeviye = New System.Windows.Forms.ComboBox
        Me.txtOnayLimitX = New System.Windows.Forms.TextBox
        Me.btnCikar = New System.Windows.Forms.Button
        Me.btnEkle = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.chkSecKaldirOM)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.tvOnayMatrix)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(251, 433)
        Me.Panel3.TabIndex = 52
        '
        'chkSecKaldirOM
        '
        Me.chkSecKaldirOM.BackColor = System.Drawing.Color.Transparent
        Me.chkSecKaldirOM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldirOM.ForeColor = System.Drawing.Color.Black
        Me.chkSecKaldirOM.Location = New System.Drawing.Point(10, 52)
        Me.chkSecKaldirOM.Name = "chkSecKaldirOM"
        Me.chkSecKaldirOM.Size = New System.Drawing.Size(81, 17)
        Me.chkSecKaldirOM.TabIndex = 53
        Me.chkSecKaldirOM.TabStop = False
        Me.chkSecKaldirOM.Text = "Seç/Kaldır"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(105, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 18)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Onaylama Kural Listesi"
        '
        'tvOnayMatrix
        '
        Me.tvOnayMatrix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvOnayMatrix.BackColor = System.Drawing.Color.White
        Me.tvOnayMatrix.CheckBoxes = True
        Me.tvOnayMatrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tvOnayMatrix.ImageIndex = -1
        Me.tvOnayMatrix.Location = New System.Drawing.Point(10, 73)
        Me.tvOnayMatrix.Name = "tvOnayMatrix"
        Me.tvOnayMatrix.SelectedImageIndex = -1
        Me.tvOnayMatrix.Size = New System.Drawing.Size(231, 338)
        Me.tvOnayMatrix.TabIndex = 51
        Me.tvOnayMatrix.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.rbOdeme)
        Me.Panel1.Controls.Add(Me.rbSatici)
        Me.Panel1.Location = New System.Drawing.Point(10, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 32)
        Me.Panel1.TabIndex = 55
        '
        'rbOdeme
        '
        Me.rbOdeme.Checked = True
        Me.rbOdeme.Location = New System.Drawing.Point(9, 4)
        Me.rbOdeme.Name = "rbOdeme"
        Me.rbOdeme.Size = New System.Drawing.Size(121, 24)
        Me.rbOdeme.TabIndex = 3
        Me.rbOdeme.TabStop = True
        Me.rbOdeme.Text = "Ödemeler && Diğer"
        '
        'rbSatici
        '
        Me.rbSatici.Location = New System.Drawing.Point(140, 4)
        Me.rbSatici.Name = "rbSatici"
        Me.rbSatici.Size = New System.Drawing.Size(64, 24)
        Me.rbSatici.TabIndex = 2
        Me.rbSatici.Text = "Satıcılar"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.chkSecKaldirOK)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.lvOnayKural)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel4.Location = New System.Drawing.Point(387, 72)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(373, 433)
        Me.Panel4.TabIndex = 53
        '
        'chkSecKaldirOK
        '
        Me.chkSecKaldirOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldirOK.ForeColor = System.Drawing.Color.Black
        Me.chkSecKaldirOK.Location = New System.Drawing.Point(12, 52)
        Me.chkSecKaldirOK.Name = "chkSecKaldirOK"
        Me.chkSecKaldirOK.Size = New System.Drawing.Size(81, 17)
        Me.chkSecKaldirOK.TabIndex = 54
        Me.chkSecKaldirOK.TabStop = False
        Me.chkSecKaldirOK.Text = "Seç/Kaldır"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(178, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 18)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Tanımlanan Onaylama Kuralları"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lvOnayKural
        '
        Me.lvOnayKural.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvOnayKural.BackColor = System.Drawing.Color.White
        Me.lvOnayKural.CheckBoxes = True
        Me.lvOnayKural.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayAd, Me.chOnayAlanRef, Me.chOnayIslemRef, Me.chIsaret, Me.chOnayLimit, Me.chOnaySeviyeRef, Me.chOnaySeviyeAd})
        Me.lvOnayKural.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOnayKural.FullRowSelect = True
        Me.lvOnayKural.GridLines = True
        Me.lvOnayKural.Location = New System.Drawing.Point(12, 73)
        Me.lvOnayKural.MultiSelect = False
        Me.lvOnayKural.Name = "lvOnayKural"
        Me.lvOnayKural.Size = New System.Drawing.Size(354, 338)
        Me.lvOnayKural.TabIndex = 52
        Me.lvOnayKural.TabStop = False
        Me.lvOnayKural.View = System.Windows.Forms.View.Details
        '
        'chOnayAd
        '
        Me.chOnayAd.Text = "Onay"
        Me.chOnayAd.Width = 150
        '
        'chOnayAlanRef
        '
        Me.chOnayAlanRef.Text = "Onay Alanları"
        Me.chOnayAlanRef.Width = 0
        '
        'chOnayIslemRef
        '
        Me.chOnayIslemRef.Text = "İşlem Tipi"
        Me.chOnayIslemRef.Width = 0
        '
        'chIsaret
        '
        Me.chIsaret.Text = ""
        Me.chIsaret.Width = 30
        '
        'chOnayLimit
        '
        Me.chOnayLimit.Text = "Limit"
        Me.chOnayLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chOnayLimit.Width = 70
        '
        'chOnaySeviyeRef
        '
        Me.chOnaySeviyeRef.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRef.Width = 0
        '
        'chOnaySeviyeAd
        '
        Me.chOnaySeviyeAd.Text = "Onay Seviyesi"
        Me.chOnaySeviyeAd.Width = 90
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.txtOnayLimit)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.cbOnaySeviye)
        Me.Panel5.Controls.Add(Me.txtOnayLimitX)
        Me.Panel5.Controls.Add(Me.btnCikar)
        Me.Panel5.Controls.Add(Me.btnEkle)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(251, 72)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(136, 433)
        Me.Panel5.TabIndex = 54
        '
        'txtOnayLimit
        '
        Me.txtOnayLimit.AcceptsReturn = True
        Me.txtOnayLimit.AcceptsTab = True
        Me.txtOnayLimit.AllowNegative = True
        Me.txtOnayLimit.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtOnayLimit.Location = New System.Drawing.Point(20, 281)
        Me.txtOnayLimit.Name = "txtOnayLimit"
        Me.txtOnayLimit.NumericPrecision = 20
        Me.txtOnayLimit.NumericScaleOnFocus = 2
        Me.txtOnayLimit.NumericScaleOnLostFocus = 2
        Me.txtOnayLimit.NumericValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOnayLimit.Size = New System.Drawing.Size(104, 20)
        Me.txtOnayLimit.TabIndex = 55
        Me.txtOnayLimit.TabStop = False
        Me.txtOnayLimit.Text = "0"
        Me.txtOnayLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOnayLimit.ZeroIsValid = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Onay Limiti"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 16)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Onay Seviyesi"
        '
        'cbOnaySeviye
        '
        Me.cbOnaySeviye.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cbOnaySeviye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnaySeviye.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnaySeviye.Location = New System.Drawing.Point(20, 233)
        Me.cbOnaySeviye.Name = "cbOnaySeviye"
        Me.cbOnaySeviye.Size = New System.Drawing.Size(104, 22)
        Me.cbOnaySeviye.TabIndex = 52
        Me.cbOnaySeviye.TabStop = False
        '
        'txtOnayLimitX
        '
        Me.txtOnayLimitX.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtOnayLimitX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnayLimitX.Location = New System.Drawing.Point(16, 40)
        Me.txtOnayLimitX.Name = "txtOnayLimitX"
        Me.txtOnayLimitX.Size = New System.Drawing.Size(104, 20)
        Me.txtOnayLimitX.TabIndex = 51
        Me.txtOnayLimitX.Text = ""
        Me.txtOnayLimitX.Visible = False
        '
        'btnCikar
        '
        Me.btnCikar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCikar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCikar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikar.ForeColor = System.Drawing.Color.Black
        Me.btnCikar.Location = New System.Drawing.Point(28, 169)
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
        Me.btnEkle.Location = New System.Drawing.Point(28, 145)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(80, 20)
        Me.btnEkle.TabIndex = 49
        Me.btnEkle.TabStop = False
        Me.btnEkle.Text = "> Ekle"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 505)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(760, 52)
        Me.Panel2.TabIndex = 20
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(564, 12)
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
        Me.btnCikis.Location = New System.Drawing.Point(656, 12)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label7)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(760, 25)
        Me.BlendPanel1.TabIndex = 55
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(756, 21)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Firma Onay Kuralları"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.cbFirma)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 25)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(760, 47)
        Me.Panel6.TabIndex = 57
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(311, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(438, 30)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Ödemelerin Onay Kuralları her firma için ayrı tanımlanır. Satıcıların Onay Kuralları firmadan bağımsızdır."
        '
        'cbFirma
        '
        Me.cbFirma.BackColor = System.Drawing.Color.LavenderBlush
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.Location = New System.Drawing.Point(64, 10)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(227, 23)
        Me.cbFirma.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Firmalar"
        '
        'frmOnayKural
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(760, 557)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOnayKural"
        Me.Text = "Onay Kurallarının Tanıtıldığı Ekran"
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
