Partial Class frmFirmaGiris
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcFirma As System.Windows.Forms.TabControl
    Friend WithEvents tpOnayKural As System.Windows.Forms.TabPage
    Friend WithEvents tpKulYetki As System.Windows.Forms.TabPage
    Friend WithEvents tpKulOnayYetki As System.Windows.Forms.TabPage
    Friend WithEvents lblCizgi1 As System.Windows.Forms.Label
    Friend WithEvents lblCizgi2 As System.Windows.Forms.Label
    Friend WithEvents lvOnayKural As System.Windows.Forms.ListView
    Friend WithEvents chOnayAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIsaret As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayLimit As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents tvYetkiMatrix As System.Windows.Forms.TreeView
    Friend WithEvents cbKulRefYM As System.Windows.Forms.ComboBox
    Friend WithEvents lvKulOnayYetki As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbKulRefKOY As System.Windows.Forms.ComboBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtOnaySeviyeRef As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTalimatAd As System.Windows.Forms.TextBox
    Friend WithEvents txtKulRef As System.Windows.Forms.TextBox
    Friend WithEvents chkSilindi As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtURF As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAciklama As System.Windows.Forms.TextBox
    Friend WithEvents txtVergiDairesi As System.Windows.Forms.TextBox
    Friend WithEvents txtVergiNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbDovizRef As System.Windows.Forms.ComboBox
    Friend WithEvents txtIbanNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubeKod As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbSubeAd As System.Windows.Forms.ComboBox
    Friend WithEvents txtHesapNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirmaAd As System.Windows.Forms.TextBox
    Friend WithEvents txtFirmaRef As System.Windows.Forms.TextBox
    Friend WithEvents rbIbanNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbHesapNo As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFirmaGiris))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcFirma = New System.Windows.Forms.TabControl
        Me.tpOnayKural = New System.Windows.Forms.TabPage
        Me.lvOnayKural = New System.Windows.Forms.ListView
        Me.chOnayAd = New System.Windows.Forms.ColumnHeader
        Me.chOnayAlanRef = New System.Windows.Forms.ColumnHeader
        Me.chOnayIslemRef = New System.Windows.Forms.ColumnHeader
        Me.chIsaret = New System.Windows.Forms.ColumnHeader
        Me.chOnayLimit = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeRef = New System.Windows.Forms.ColumnHeader
        Me.chOnaySeviyeAd = New System.Windows.Forms.ColumnHeader
        Me.tpKulYetki = New System.Windows.Forms.TabPage
        Me.cbKulRefYM = New System.Windows.Forms.ComboBox
        Me.tvYetkiMatrix = New System.Windows.Forms.TreeView
        Me.tpKulOnayYetki = New System.Windows.Forms.TabPage
        Me.lvKulOnayYetki = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.cbKulRefKOY = New System.Windows.Forms.ComboBox
        Me.lblCizgi1 = New System.Windows.Forms.Label
        Me.lblCizgi2 = New System.Windows.Forms.Label
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtFirmaAd = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtOnaySeviyeRef = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTalimatAd = New System.Windows.Forms.TextBox
        Me.txtKulRef = New System.Windows.Forms.TextBox
        Me.chkSilindi = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtURF = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAciklama = New System.Windows.Forms.TextBox
        Me.txtVergiDairesi = New System.Windows.Forms.TextBox
        Me.txtVergiNo = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbDovizRef = New System.Windows.Forms.ComboBox
        Me.txtIbanNo = New System.Windows.Forms.TextBox
        Me.txtSubeKod = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbSubeAd = New System.Windows.Forms.ComboBox
        Me.txtHesapNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFirmaRef = New System.Windows.Forms.TextBox
        Me.rbIbanNo = New System.Windows.Forms.RadioButton
        Me.rbHesapNo = New System.Windows.Forms.RadioButton
        Me.Panel2.SuspendLayout()
        Me.tcFirma.SuspendLayout()
        Me.tpOnayKural.SuspendLayout()
        Me.tpKulYetki.SuspendLayout()
        Me.tpKulOnayYetki.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 473)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(818, 52)
        Me.Panel2.TabIndex = 19
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(397, 13)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(91, 27)
        Me.btnYeni.TabIndex = 0
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni Firma"
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(498, 13)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(91, 27)
        Me.btnKaydet.TabIndex = 1
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Firma &Kaydet"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(599, 13)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(91, 27)
        Me.btnSil.TabIndex = 2
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "Firma &Sil"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(700, 13)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(91, 27)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'tcFirma
        '
        Me.tcFirma.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcFirma.Controls.Add(Me.tpOnayKural)
        Me.tcFirma.Controls.Add(Me.tpKulYetki)
        Me.tcFirma.Controls.Add(Me.tpKulOnayYetki)
        Me.tcFirma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcFirma.ItemSize = New System.Drawing.Size(200, 25)
        Me.tcFirma.Location = New System.Drawing.Point(0, 202)
        Me.tcFirma.Name = "tcFirma"
        Me.tcFirma.SelectedIndex = 0
        Me.tcFirma.Size = New System.Drawing.Size(818, 271)
        Me.tcFirma.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcFirma.TabIndex = 13
        Me.tcFirma.TabStop = False
        '
        'tpOnayKural
        '
        Me.tpOnayKural.Controls.Add(Me.lvOnayKural)
        Me.tpOnayKural.Location = New System.Drawing.Point(4, 29)
        Me.tpOnayKural.Name = "tpOnayKural"
        Me.tpOnayKural.Size = New System.Drawing.Size(810, 238)
        Me.tpOnayKural.TabIndex = 0
        Me.tpOnayKural.Text = "Onay Kuralları"
        '
        'lvOnayKural
        '
        Me.lvOnayKural.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvOnayKural.BackColor = System.Drawing.Color.White
        Me.lvOnayKural.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOnayAd, Me.chOnayAlanRef, Me.chOnayIslemRef, Me.chIsaret, Me.chOnayLimit, Me.chOnaySeviyeRef, Me.chOnaySeviyeAd})
        Me.lvOnayKural.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOnayKural.FullRowSelect = True
        Me.lvOnayKural.GridLines = True
        Me.lvOnayKural.Location = New System.Drawing.Point(0, 16)
        Me.lvOnayKural.MultiSelect = False
        Me.lvOnayKural.Name = "lvOnayKural"
        Me.lvOnayKural.Size = New System.Drawing.Size(810, 244)
        Me.lvOnayKural.TabIndex = 53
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
        Me.chOnayLimit.Width = 80
        '
        'chOnaySeviyeRef
        '
        Me.chOnaySeviyeRef.Text = "Onay Seviyesi"
        Me.chOnaySeviyeRef.Width = 0
        '
        'chOnaySeviyeAd
        '
        Me.chOnaySeviyeAd.Text = "Onay Seviyesi"
        Me.chOnaySeviyeAd.Width = 100
        '
        'tpKulYetki
        '
        Me.tpKulYetki.Controls.Add(Me.cbKulRefYM)
        Me.tpKulYetki.Controls.Add(Me.tvYetkiMatrix)
        Me.tpKulYetki.Location = New System.Drawing.Point(4, 29)
        Me.tpKulYetki.Name = "tpKulYetki"
        Me.tpKulYetki.Size = New System.Drawing.Size(770, 238)
        Me.tpKulYetki.TabIndex = 1
        Me.tpKulYetki.Text = "Kullanıcıların Yetkileri"
        '
        'cbKulRefYM
        '
        Me.cbKulRefYM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKulRefYM.Location = New System.Drawing.Point(0, 16)
        Me.cbKulRefYM.Name = "cbKulRefYM"
        Me.cbKulRefYM.Size = New System.Drawing.Size(168, 22)
        Me.cbKulRefYM.TabIndex = 292
        Me.cbKulRefYM.TabStop = False
        '
        'tvYetkiMatrix
        '
        Me.tvYetkiMatrix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvYetkiMatrix.BackColor = System.Drawing.Color.White
        Me.tvYetkiMatrix.CheckBoxes = True
        Me.tvYetkiMatrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tvYetkiMatrix.FullRowSelect = True
        Me.tvYetkiMatrix.ImageIndex = -1
        Me.tvYetkiMatrix.Location = New System.Drawing.Point(0, 40)
        Me.tvYetkiMatrix.Name = "tvYetkiMatrix"
        Me.tvYetkiMatrix.SelectedImageIndex = -1
        Me.tvYetkiMatrix.Size = New System.Drawing.Size(770, 203)
        Me.tvYetkiMatrix.TabIndex = 291
        Me.tvYetkiMatrix.TabStop = False
        '
        'tpKulOnayYetki
        '
        Me.tpKulOnayYetki.Controls.Add(Me.lvKulOnayYetki)
        Me.tpKulOnayYetki.Controls.Add(Me.cbKulRefKOY)
        Me.tpKulOnayYetki.Location = New System.Drawing.Point(4, 29)
        Me.tpKulOnayYetki.Name = "tpKulOnayYetki"
        Me.tpKulOnayYetki.Size = New System.Drawing.Size(770, 238)
        Me.tpKulOnayYetki.TabIndex = 2
        Me.tpKulOnayYetki.Text = "Kullanıcıların Onaylama Yetkileri"
        '
        'lvKulOnayYetki
        '
        Me.lvKulOnayYetki.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvKulOnayYetki.BackColor = System.Drawing.Color.White
        Me.lvKulOnayYetki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvKulOnayYetki.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvKulOnayYetki.FullRowSelect = True
        Me.lvKulOnayYetki.GridLines = True
        Me.lvKulOnayYetki.Location = New System.Drawing.Point(0, 40)
        Me.lvKulOnayYetki.MultiSelect = False
        Me.lvKulOnayYetki.Name = "lvKulOnayYetki"
        Me.lvKulOnayYetki.Size = New System.Drawing.Size(770, 203)
        Me.lvKulOnayYetki.TabIndex = 294
        Me.lvKulOnayYetki.TabStop = False
        Me.lvKulOnayYetki.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Onay"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Onay Alanları"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "İşlem Tipi"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 30
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Limit"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Onay Seviyesi"
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Onay Seviyesi"
        Me.ColumnHeader7.Width = 100
        '
        'cbKulRefKOY
        '
        Me.cbKulRefKOY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKulRefKOY.Location = New System.Drawing.Point(0, 16)
        Me.cbKulRefKOY.Name = "cbKulRefKOY"
        Me.cbKulRefKOY.Size = New System.Drawing.Size(168, 22)
        Me.cbKulRefKOY.TabIndex = 293
        Me.cbKulRefKOY.TabStop = False
        '
        'lblCizgi1
        '
        Me.lblCizgi1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi1.BackColor = System.Drawing.Color.White
        Me.lblCizgi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi1.Location = New System.Drawing.Point(-4, 227)
        Me.lblCizgi1.Name = "lblCizgi1"
        Me.lblCizgi1.Size = New System.Drawing.Size(825, 3)
        Me.lblCizgi1.TabIndex = 259
        '
        'lblCizgi2
        '
        Me.lblCizgi2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi2.BackColor = System.Drawing.Color.White
        Me.lblCizgi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi2.Location = New System.Drawing.Point(-5, 197)
        Me.lblCizgi2.Name = "lblCizgi2"
        Me.lblCizgi2.Size = New System.Drawing.Size(829, 3)
        Me.lblCizgi2.TabIndex = 261
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label6)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(818, 25)
        Me.BlendPanel1.TabIndex = 262
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(814, 21)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Firma Giriş"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtFirmaAd)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtOnaySeviyeRef)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTalimatAd)
        Me.Panel1.Controls.Add(Me.txtKulRef)
        Me.Panel1.Controls.Add(Me.chkSilindi)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtURF)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtAciklama)
        Me.Panel1.Controls.Add(Me.txtVergiDairesi)
        Me.Panel1.Controls.Add(Me.txtVergiNo)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cbDovizRef)
        Me.Panel1.Controls.Add(Me.txtIbanNo)
        Me.Panel1.Controls.Add(Me.txtSubeKod)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cbSubeAd)
        Me.Panel1.Controls.Add(Me.txtHesapNo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtFirmaRef)
        Me.Panel1.Controls.Add(Me.rbIbanNo)
        Me.Panel1.Controls.Add(Me.rbHesapNo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(818, 177)
        Me.Panel1.TabIndex = 264
        '
        'txtFirmaAd
        '
        Me.txtFirmaAd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtFirmaAd.Location = New System.Drawing.Point(157, 16)
        Me.txtFirmaAd.MaxLength = 50
        Me.txtFirmaAd.Name = "txtFirmaAd"
        Me.txtFirmaAd.Size = New System.Drawing.Size(240, 21)
        Me.txtFirmaAd.TabIndex = 1
        Me.txtFirmaAd.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(169, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(206, 22)
        Me.Label9.TabIndex = 140
        Me.Label9.Text = "Satıcı ve Satıcı Hesapları Onay seviyesi Sistem Tanımları ekranından tanımlanır"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(9, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 17)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "Onay Seviyesi"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOnaySeviyeRef
        '
        Me.txtOnaySeviyeRef.Enabled = False
        Me.txtOnaySeviyeRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnaySeviyeRef.Location = New System.Drawing.Point(94, 135)
        Me.txtOnaySeviyeRef.MaxLength = 5
        Me.txtOnaySeviyeRef.Name = "txtOnaySeviyeRef"
        Me.txtOnaySeviyeRef.Size = New System.Drawing.Size(62, 20)
        Me.txtOnaySeviyeRef.TabIndex = 7
        Me.txtOnaySeviyeRef.Text = ""
        Me.txtOnaySeviyeRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(649, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(154, 37)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "Ürün Referans No (URF) bilgisini Şube Temsilcisinden istemelisiniz!"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(430, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Talimatta çıkacak Ad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTalimatAd
        '
        Me.txtTalimatAd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTalimatAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTalimatAd.Location = New System.Drawing.Point(545, 16)
        Me.txtTalimatAd.MaxLength = 150
        Me.txtTalimatAd.Name = "txtTalimatAd"
        Me.txtTalimatAd.Size = New System.Drawing.Size(262, 20)
        Me.txtTalimatAd.TabIndex = 8
        Me.txtTalimatAd.Text = ""
        '
        'txtKulRef
        '
        Me.txtKulRef.Location = New System.Drawing.Point(361, 88)
        Me.txtKulRef.MaxLength = 10
        Me.txtKulRef.Name = "txtKulRef"
        Me.txtKulRef.Size = New System.Drawing.Size(40, 20)
        Me.txtKulRef.TabIndex = 136
        Me.txtKulRef.Text = ""
        Me.txtKulRef.Visible = False
        '
        'chkSilindi
        '
        Me.chkSilindi.BackColor = System.Drawing.Color.Transparent
        Me.chkSilindi.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkSilindi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSilindi.ForeColor = System.Drawing.Color.Black
        Me.chkSilindi.Location = New System.Drawing.Point(313, 80)
        Me.chkSilindi.Name = "chkSilindi"
        Me.chkSilindi.Size = New System.Drawing.Size(40, 32)
        Me.chkSilindi.TabIndex = 135
        Me.chkSilindi.TabStop = False
        Me.chkSilindi.Text = "İptal"
        Me.chkSilindi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSilindi.Visible = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(446, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 134
        Me.Label13.Text = "Ürün Referans No"
        '
        'txtURF
        '
        Me.txtURF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtURF.Location = New System.Drawing.Point(545, 50)
        Me.txtURF.MaxLength = 7
        Me.txtURF.Name = "txtURF"
        Me.txtURF.Size = New System.Drawing.Size(101, 20)
        Me.txtURF.TabIndex = 9
        Me.txtURF.Text = ""
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(446, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 133
        Me.Label5.Text = "Açıklama"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(446, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 132
        Me.Label4.Text = "Vergi Dairesi"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(446, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Vergi No"
        '
        'txtAciklama
        '
        Me.txtAciklama.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAciklama.Location = New System.Drawing.Point(545, 114)
        Me.txtAciklama.MaxLength = 50
        Me.txtAciklama.Multiline = True
        Me.txtAciklama.Name = "txtAciklama"
        Me.txtAciklama.Size = New System.Drawing.Size(262, 36)
        Me.txtAciklama.TabIndex = 12
        Me.txtAciklama.Text = ""
        '
        'txtVergiDairesi
        '
        Me.txtVergiDairesi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVergiDairesi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtVergiDairesi.Location = New System.Drawing.Point(545, 93)
        Me.txtVergiDairesi.MaxLength = 50
        Me.txtVergiDairesi.Name = "txtVergiDairesi"
        Me.txtVergiDairesi.Size = New System.Drawing.Size(262, 20)
        Me.txtVergiDairesi.TabIndex = 11
        Me.txtVergiDairesi.Text = ""
        '
        'txtVergiNo
        '
        Me.txtVergiNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVergiNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtVergiNo.Location = New System.Drawing.Point(545, 71)
        Me.txtVergiNo.MaxLength = 10
        Me.txtVergiNo.Name = "txtVergiNo"
        Me.txtVergiNo.Size = New System.Drawing.Size(101, 20)
        Me.txtVergiNo.TabIndex = 10
        Me.txtVergiNo.Text = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(17, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 17)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "Para Kodu"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbDovizRef
        '
        Me.cbDovizRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDovizRef.Location = New System.Drawing.Point(94, 71)
        Me.cbDovizRef.Name = "cbDovizRef"
        Me.cbDovizRef.Size = New System.Drawing.Size(63, 22)
        Me.cbDovizRef.TabIndex = 4
        '
        'txtIbanNo
        '
        Me.txtIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtIbanNo.Location = New System.Drawing.Point(94, 114)
        Me.txtIbanNo.MaxLength = 26
        Me.txtIbanNo.Name = "txtIbanNo"
        Me.txtIbanNo.Size = New System.Drawing.Size(205, 20)
        Me.txtIbanNo.TabIndex = 6
        Me.txtIbanNo.Text = ""
        '
        'txtSubeKod
        '
        Me.txtSubeKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSubeKod.Location = New System.Drawing.Point(94, 50)
        Me.txtSubeKod.MaxLength = 5
        Me.txtSubeKod.Name = "txtSubeKod"
        Me.txtSubeKod.Size = New System.Drawing.Size(62, 20)
        Me.txtSubeKod.TabIndex = 2
        Me.txtSubeKod.Text = ""
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 17)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "Şube Kodu / Adı"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSubeAd
        '
        Me.cbSubeAd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubeAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbSubeAd.Location = New System.Drawing.Point(157, 50)
        Me.cbSubeAd.Name = "cbSubeAd"
        Me.cbSubeAd.Size = New System.Drawing.Size(240, 22)
        Me.cbSubeAd.TabIndex = 3
        Me.cbSubeAd.TabStop = False
        '
        'txtHesapNo
        '
        Me.txtHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtHesapNo.Location = New System.Drawing.Point(94, 93)
        Me.txtHesapNo.MaxLength = 7
        Me.txtHesapNo.Name = "txtHesapNo"
        Me.txtHesapNo.Size = New System.Drawing.Size(205, 20)
        Me.txtHesapNo.TabIndex = 5
        Me.txtHesapNo.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-1, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 14)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "Firma Kodu / Adı"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirmaRef
        '
        Me.txtFirmaRef.Enabled = False
        Me.txtFirmaRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtFirmaRef.Location = New System.Drawing.Point(94, 16)
        Me.txtFirmaRef.Name = "txtFirmaRef"
        Me.txtFirmaRef.Size = New System.Drawing.Size(62, 21)
        Me.txtFirmaRef.TabIndex = 0
        Me.txtFirmaRef.TabStop = False
        Me.txtFirmaRef.Text = ""
        Me.txtFirmaRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbIbanNo
        '
        Me.rbIbanNo.BackColor = System.Drawing.Color.Transparent
        Me.rbIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbIbanNo.ForeColor = System.Drawing.Color.Black
        Me.rbIbanNo.Location = New System.Drawing.Point(23, 114)
        Me.rbIbanNo.Name = "rbIbanNo"
        Me.rbIbanNo.Size = New System.Drawing.Size(73, 16)
        Me.rbIbanNo.TabIndex = 121
        Me.rbIbanNo.Text = "Iban No"
        '
        'rbHesapNo
        '
        Me.rbHesapNo.BackColor = System.Drawing.Color.Transparent
        Me.rbHesapNo.Checked = True
        Me.rbHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbHesapNo.ForeColor = System.Drawing.Color.Black
        Me.rbHesapNo.Location = New System.Drawing.Point(23, 93)
        Me.rbHesapNo.Name = "rbHesapNo"
        Me.rbHesapNo.Size = New System.Drawing.Size(73, 16)
        Me.rbHesapNo.TabIndex = 119
        Me.rbHesapNo.TabStop = True
        Me.rbHesapNo.Text = "Hesap No"
        '
        'frmFirmaGiris
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(818, 525)
        Me.Controls.Add(Me.lblCizgi2)
        Me.Controls.Add(Me.lblCizgi1)
        Me.Controls.Add(Me.tcFirma)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFirmaGiris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Firma Giriş ve Güncelleme Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.tcFirma.ResumeLayout(False)
        Me.tpOnayKural.ResumeLayout(False)
        Me.tpKulYetki.ResumeLayout(False)
        Me.tpKulOnayYetki.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
