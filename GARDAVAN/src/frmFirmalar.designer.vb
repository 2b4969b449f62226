<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirmalar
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chFirmaRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFirmaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindi As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chURF As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lvFirmaListe As System.Windows.Forms.ListView
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFirmalar))
        Me.lvFirmaListe = New System.Windows.Forms.ListView
        Me.chFirmaRef = New System.Windows.Forms.ColumnHeader()
        Me.chFirmaAd = New System.Windows.Forms.ColumnHeader()
        Me.chDovizAd = New System.Windows.Forms.ColumnHeader()
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader()
        Me.chHesap = New System.Windows.Forms.ColumnHeader()
        Me.chURF = New System.Windows.Forms.ColumnHeader()
        Me.chSilindi = New System.Windows.Forms.ColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnYeni = New System.Windows.Forms.Button()
        Me.btnDetay = New System.Windows.Forms.Button()
        Me.btnSil = New System.Windows.Forms.Button()
        Me.btnCikis = New System.Windows.Forms.Button()
        Me.BlendPanel1 = New VbPowerPack.BlendPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvFirmaListe
        '
        Me.lvFirmaListe.AllowColumnReorder = True
        Me.lvFirmaListe.BackColor = System.Drawing.Color.White
        Me.lvFirmaListe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFirmaRef, Me.chFirmaAd, Me.chDovizAd, Me.chSubeAd, Me.chHesap, Me.chURF, Me.chSilindi})
        Me.lvFirmaListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFirmaListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvFirmaListe.FullRowSelect = True
        Me.lvFirmaListe.GridLines = True
        Me.lvFirmaListe.HideSelection = False
        Me.lvFirmaListe.Location = New System.Drawing.Point(0, 25)
        Me.lvFirmaListe.Name = "lvFirmaListe"
        Me.lvFirmaListe.Size = New System.Drawing.Size(747, 185)
        Me.lvFirmaListe.TabIndex = 2
        Me.lvFirmaListe.View = System.Windows.Forms.View.Details
        '
        'chFirmaRef
        '
        Me.chFirmaRef.Text = "Firma Kod"
        Me.chFirmaRef.Width = 70
        '
        'chFirmaAd
        '
        Me.chFirmaAd.Text = "Firma Adı"
        Me.chFirmaAd.Width = 175
        '
        'chDovizAd
        '
        Me.chDovizAd.Text = "Döviz"
        Me.chDovizAd.Width = 45
        '
        'chSubeAd
        '
        Me.chSubeAd.Text = "Şube Adı"
        Me.chSubeAd.Width = 170
        '
        'chHesap
        '
        Me.chHesap.Text = "Hesap"
        Me.chHesap.Width = 200
        '
        'chURF
        '
        Me.chURF.Text = "URF"
        Me.chURF.Width = 70
        '
        'chSilindi
        '
        Me.chSilindi.Text = "Silindi"
        Me.chSilindi.Width = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MistyRose
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnYeni)
        Me.Panel1.Controls.Add(Me.btnDetay)
        Me.Panel1.Controls.Add(Me.btnSil)
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(747, 52)
        Me.Panel1.TabIndex = 3
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(368, 16)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 3
        Me.btnYeni.Text = "&Yeni"
        '
        'btnDetay
        '
        Me.btnDetay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDetay.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDetay.Enabled = False
        Me.btnDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDetay.ForeColor = System.Drawing.Color.Black
        Me.btnDetay.Location = New System.Drawing.Point(459, 16)
        Me.btnDetay.Name = "btnDetay"
        Me.btnDetay.Size = New System.Drawing.Size(75, 25)
        Me.btnDetay.TabIndex = 2
        Me.btnDetay.Text = "&Detay"
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(547, 16)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 1
        Me.btnSil.Text = "&Sil"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(635, 16)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 0
        Me.btnCikis.Text = "&Çıkış"
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(CType(1, VbPowerPack.BlendStyle), System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(747, 25)
        Me.BlendPanel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(743, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Firmalar"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmFirmalar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(747, 262)
        Me.Controls.Add(Me.lvFirmaListe)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFirmalar"
        Me.Text = "Firma Listesi"
        Me.Panel1.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
