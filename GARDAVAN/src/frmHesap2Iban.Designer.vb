<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHesap2Iban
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
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcDuzelt As System.Windows.Forms.TabControl
    Friend WithEvents tpSatici As System.Windows.Forms.TabPage
    Friend WithEvents tpOdeme As System.Windows.Forms.TabPage
    Friend WithEvents chSaticiRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiHspRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkSecKaldir As System.Windows.Forms.CheckBox
    Friend WithEvents chSubeKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIbanNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chSubeKod2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIbanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnHesap2Iban As System.Windows.Forms.Button
    Friend WithEvents btnHesap2IbanDiger As System.Windows.Forms.Button
    Friend WithEvents lvWelveto As System.Windows.Forms.ListView
    Friend WithEvents lvDiger As System.Windows.Forms.ListView
    Friend WithEvents chSaticiRef2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiHspRef2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizRef2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblHesapNo As System.Windows.Forms.Label
    Friend WithEvents lblSube As System.Windows.Forms.Label
    Friend WithEvents lblBanka As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblParaBirimi As System.Windows.Forms.Label
    Friend WithEvents lblSaticiHspRef As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHesap2Iban))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcDuzelt = New System.Windows.Forms.TabControl
        Me.tpSatici = New System.Windows.Forms.TabPage
        Me.btnHesap2Iban = New System.Windows.Forms.Button
        Me.chkSecKaldir = New System.Windows.Forms.CheckBox
        Me.lvWelveto = New System.Windows.Forms.ListView
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chSaticiRef = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chSaticiHspRef = New System.Windows.Forms.ColumnHeader
        Me.chSubeKod = New System.Windows.Forms.ColumnHeader
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader
        Me.chHesap = New System.Windows.Forms.ColumnHeader
        Me.chDovizRef = New System.Windows.Forms.ColumnHeader
        Me.chIbanNo = New System.Windows.Forms.ColumnHeader
        Me.tpOdeme = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblParaBirimi = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnHesap2IbanDiger = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtIbanNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHesapNo = New System.Windows.Forms.Label
        Me.lblSube = New System.Windows.Forms.Label
        Me.lblBanka = New System.Windows.Forms.Label
        Me.lblSaticiHspRef = New System.Windows.Forms.Label
        Me.lvDiger = New System.Windows.Forms.ListView
        Me.chSaticiRef2 = New System.Windows.Forms.ColumnHeader
        Me.chSaticiCode2 = New System.Windows.Forms.ColumnHeader
        Me.chUnvan2 = New System.Windows.Forms.ColumnHeader
        Me.chSaticiHspRef2 = New System.Windows.Forms.ColumnHeader
        Me.chBankaKod = New System.Windows.Forms.ColumnHeader
        Me.chBankaAd = New System.Windows.Forms.ColumnHeader
        Me.chSubeKod2 = New System.Windows.Forms.ColumnHeader
        Me.chSubeAd2 = New System.Windows.Forms.ColumnHeader
        Me.chHesap2 = New System.Windows.Forms.ColumnHeader
        Me.chDovizRef2 = New System.Windows.Forms.ColumnHeader
        Me.Label9 = New System.Windows.Forms.Label
        Me.BlendPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tcDuzelt.SuspendLayout()
        Me.tpSatici.SuspendLayout()
        Me.tpOdeme.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label12)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(832, 24)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(828, 20)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Hesap Bilgilerinin IBAN a çevrilmesi"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 585)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(832, 52)
        Me.Panel2.TabIndex = 56
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(728, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'tcDuzelt
        '
        Me.tcDuzelt.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcDuzelt.Controls.Add(Me.tpSatici)
        Me.tcDuzelt.Controls.Add(Me.tpOdeme)
        Me.tcDuzelt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcDuzelt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcDuzelt.ItemSize = New System.Drawing.Size(300, 25)
        Me.tcDuzelt.Location = New System.Drawing.Point(0, 24)
        Me.tcDuzelt.Name = "tcDuzelt"
        Me.tcDuzelt.SelectedIndex = 0
        Me.tcDuzelt.Size = New System.Drawing.Size(832, 561)
        Me.tcDuzelt.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcDuzelt.TabIndex = 57
        '
        'tpSatici
        '
        Me.tpSatici.Controls.Add(Me.btnHesap2Iban)
        Me.tpSatici.Controls.Add(Me.chkSecKaldir)
        Me.tpSatici.Controls.Add(Me.lvWelveto)
        Me.tpSatici.Location = New System.Drawing.Point(4, 29)
        Me.tpSatici.Name = "tpSatici"
        Me.tpSatici.Size = New System.Drawing.Size(824, 528)
        Me.tpSatici.TabIndex = 0
        Me.tpSatici.Text = "Welveto Hesaplarını IBAN a çevirme"
        '
        'btnHesap2Iban
        '
        Me.btnHesap2Iban.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnHesap2Iban.BackColor = System.Drawing.Color.Gainsboro
        Me.btnHesap2Iban.Enabled = False
        Me.btnHesap2Iban.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHesap2Iban.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnHesap2Iban.ForeColor = System.Drawing.Color.Black
        Me.btnHesap2Iban.Location = New System.Drawing.Point(552, 16)
        Me.btnHesap2Iban.Name = "btnHesap2Iban"
        Me.btnHesap2Iban.Size = New System.Drawing.Size(211, 25)
        Me.btnHesap2Iban.TabIndex = 273
        Me.btnHesap2Iban.TabStop = False
        Me.btnHesap2Iban.Text = "Seçili kayıtları IBAN a çevir"
        '
        'chkSecKaldir
        '
        Me.chkSecKaldir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldir.Location = New System.Drawing.Point(8, 24)
        Me.chkSecKaldir.Name = "chkSecKaldir"
        Me.chkSecKaldir.Size = New System.Drawing.Size(129, 16)
        Me.chkSecKaldir.TabIndex = 272
        Me.chkSecKaldir.TabStop = False
        Me.chkSecKaldir.Text = "Tümünü Seç / Kaldır"
        '
        'lvWelveto
        '
        Me.lvWelveto.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lvWelveto.CheckBoxes = True
        Me.lvWelveto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiCode, Me.chSaticiRef, Me.chUnvan, Me.chSaticiHspRef, Me.chSubeKod, Me.chSubeAd, Me.chHesap, Me.chDovizRef, Me.chIbanNo})
        Me.lvWelveto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvWelveto.FullRowSelect = True
        Me.lvWelveto.GridLines = True
        Me.lvWelveto.HideSelection = False
        Me.lvWelveto.Location = New System.Drawing.Point(4, 48)
        Me.lvWelveto.MultiSelect = False
        Me.lvWelveto.Name = "lvWelveto"
        Me.lvWelveto.Size = New System.Drawing.Size(815, 471)
        Me.lvWelveto.TabIndex = 0
        Me.lvWelveto.TabStop = False
        Me.lvWelveto.View = System.Windows.Forms.View.Details
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 85
        '
        'chSaticiRef
        '
        Me.chSaticiRef.Text = "Satici Ref"
        Me.chSaticiRef.Width = 0
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Ünvan"
        Me.chUnvan.Width = 250
        '
        'chSaticiHspRef
        '
        Me.chSaticiHspRef.Text = "SaticiHspRef"
        Me.chSaticiHspRef.Width = 0
        '
        'chSubeKod
        '
        Me.chSubeKod.Text = "Şube Kodu"
        Me.chSubeKod.Width = 70
        '
        'chSubeAd
        '
        Me.chSubeAd.Text = "Şube Adı"
        Me.chSubeAd.Width = 200
        '
        'chHesap
        '
        Me.chHesap.Text = "Hesap"
        Me.chHesap.Width = 70
        '
        'chDovizRef
        '
        Me.chDovizRef.Text = "Döviz Ref"
        Me.chDovizRef.Width = 0
        '
        'chIbanNo
        '
        Me.chIbanNo.Text = "IBAN No"
        Me.chIbanNo.Width = 180
        '
        'tpOdeme
        '
        Me.tpOdeme.Controls.Add(Me.Panel1)
        Me.tpOdeme.Controls.Add(Me.lvDiger)
        Me.tpOdeme.Controls.Add(Me.Label9)
        Me.tpOdeme.Location = New System.Drawing.Point(4, 29)
        Me.tpOdeme.Name = "tpOdeme"
        Me.tpOdeme.Size = New System.Drawing.Size(824, 528)
        Me.tpOdeme.TabIndex = 1
        Me.tpOdeme.Text = "Diğer Banka hesaplarının IBAN a çevrilmesi"
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblParaBirimi)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnHesap2IbanDiger)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtIbanNo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblHesapNo)
        Me.Panel1.Controls.Add(Me.lblSube)
        Me.Panel1.Controls.Add(Me.lblBanka)
        Me.Panel1.Controls.Add(Me.lblSaticiHspRef)
        Me.Panel1.Location = New System.Drawing.Point(464, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 471)
        Me.Panel1.TabIndex = 247
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 23)
        Me.Label6.TabIndex = 274
        Me.Label6.Text = "Para Birimi"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParaBirimi
        '
        Me.lblParaBirimi.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblParaBirimi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParaBirimi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblParaBirimi.Location = New System.Drawing.Point(64, 128)
        Me.lblParaBirimi.Name = "lblParaBirimi"
        Me.lblParaBirimi.Size = New System.Drawing.Size(48, 23)
        Me.lblParaBirimi.TabIndex = 273
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 23)
        Me.Label1.TabIndex = 272
        Me.Label1.Text = "Iban No"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHesap2IbanDiger
        '
        Me.btnHesap2IbanDiger.BackColor = System.Drawing.Color.Gainsboro
        Me.btnHesap2IbanDiger.Enabled = False
        Me.btnHesap2IbanDiger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHesap2IbanDiger.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnHesap2IbanDiger.ForeColor = System.Drawing.Color.Black
        Me.btnHesap2IbanDiger.Location = New System.Drawing.Point(64, 220)
        Me.btnHesap2IbanDiger.Name = "btnHesap2IbanDiger"
        Me.btnHesap2IbanDiger.Size = New System.Drawing.Size(272, 25)
        Me.btnHesap2IbanDiger.TabIndex = 270
        Me.btnHesap2IbanDiger.TabStop = False
        Me.btnHesap2IbanDiger.Text = "Kaydet"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 23)
        Me.Label5.TabIndex = 265
        Me.Label5.Text = "Hesap"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 264
        Me.Label4.Text = "Şube"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIbanNo
        '
        Me.txtIbanNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtIbanNo.Location = New System.Drawing.Point(64, 172)
        Me.txtIbanNo.MaxLength = 27
        Me.txtIbanNo.Name = "txtIbanNo"
        Me.txtIbanNo.Size = New System.Drawing.Size(272, 20)
        Me.txtIbanNo.TabIndex = 8
        Me.txtIbanNo.Text = ""
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 250
        Me.Label3.Text = "Banka"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 249
        Me.Label2.Text = "Satıcı"
        '
        'lblHesapNo
        '
        Me.lblHesapNo.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblHesapNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHesapNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblHesapNo.Location = New System.Drawing.Point(64, 104)
        Me.lblHesapNo.Name = "lblHesapNo"
        Me.lblHesapNo.Size = New System.Drawing.Size(272, 23)
        Me.lblHesapNo.TabIndex = 247
        '
        'lblSube
        '
        Me.lblSube.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblSube.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSube.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSube.Location = New System.Drawing.Point(64, 80)
        Me.lblSube.Name = "lblSube"
        Me.lblSube.Size = New System.Drawing.Size(272, 23)
        Me.lblSube.TabIndex = 246
        '
        'lblBanka
        '
        Me.lblBanka.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblBanka.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBanka.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBanka.Location = New System.Drawing.Point(64, 56)
        Me.lblBanka.Name = "lblBanka"
        Me.lblBanka.Size = New System.Drawing.Size(272, 23)
        Me.lblBanka.TabIndex = 245
        '
        'lblSaticiHspRef
        '
        Me.lblSaticiHspRef.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblSaticiHspRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaticiHspRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblSaticiHspRef.Location = New System.Drawing.Point(64, 31)
        Me.lblSaticiHspRef.Name = "lblSaticiHspRef"
        Me.lblSaticiHspRef.Size = New System.Drawing.Size(272, 24)
        Me.lblSaticiHspRef.TabIndex = 244
        '
        'lvDiger
        '
        Me.lvDiger.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lvDiger.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiRef2, Me.chSaticiCode2, Me.chUnvan2, Me.chSaticiHspRef2, Me.chBankaKod, Me.chBankaAd, Me.chSubeKod2, Me.chSubeAd2, Me.chHesap2, Me.chDovizRef2})
        Me.lvDiger.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvDiger.FullRowSelect = True
        Me.lvDiger.GridLines = True
        Me.lvDiger.HideSelection = False
        Me.lvDiger.Location = New System.Drawing.Point(4, 48)
        Me.lvDiger.MultiSelect = False
        Me.lvDiger.Name = "lvDiger"
        Me.lvDiger.Size = New System.Drawing.Size(460, 471)
        Me.lvDiger.TabIndex = 3
        Me.lvDiger.TabStop = False
        Me.lvDiger.View = System.Windows.Forms.View.Details
        '
        'chSaticiRef2
        '
        Me.chSaticiRef2.Text = "Satici Ref"
        Me.chSaticiRef2.Width = 0
        '
        'chSaticiCode2
        '
        Me.chSaticiCode2.Text = "Satıcı Kodu"
        Me.chSaticiCode2.Width = 76
        '
        'chUnvan2
        '
        Me.chUnvan2.Text = "Ünvan"
        Me.chUnvan2.Width = 150
        '
        'chSaticiHspRef2
        '
        Me.chSaticiHspRef2.Text = "SaticiHspRef"
        Me.chSaticiHspRef2.Width = 0
        '
        'chBankaKod
        '
        Me.chBankaKod.Text = "Banka"
        Me.chBankaKod.Width = 50
        '
        'chBankaAd
        '
        Me.chBankaAd.Text = "Banka Ad"
        Me.chBankaAd.Width = 120
        '
        'chSubeKod2
        '
        Me.chSubeKod2.Text = "Şube"
        Me.chSubeKod2.Width = 50
        '
        'chSubeAd2
        '
        Me.chSubeAd2.Text = "Şube Adı"
        Me.chSubeAd2.Width = 120
        '
        'chHesap2
        '
        Me.chHesap2.Text = "Hesap"
        Me.chHesap2.Width = 94
        '
        'chDovizRef2
        '
        Me.chDovizRef2.Text = "Döviz Ref"
        Me.chDovizRef2.Width = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(444, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "IBAN Numarası girilmemiş Satıcıların diğer banka hesaplarını Iban a çevirme"
        '
        'frmHesap2Iban
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(832, 637)
        Me.Controls.Add(Me.tcDuzelt)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHesap2Iban"
        Me.Text = "Hesap Bilgilerinin IBAN a çevrilmesi Ekranı"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tcDuzelt.ResumeLayout(False)
        Me.tpSatici.ResumeLayout(False)
        Me.tpOdeme.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
