<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaticiGrup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblSubeFrame As System.Windows.Forms.Label
    Friend WithEvents lvStcGrup As System.Windows.Forms.ListView
    Friend WithEvents chSaticiGrupRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiGrupAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSaticiGrupAd As System.Windows.Forms.TextBox
    Friend WithEvents txtSaticiGrupRef As System.Windows.Forms.TextBox
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSaticiGrup))
        Me.lblSubeFrame = New System.Windows.Forms.Label
        Me.lvStcGrup = New System.Windows.Forms.ListView
        Me.chSaticiGrupRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiGrupAd = New System.Windows.Forms.ColumnHeader
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSaticiGrupAd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSaticiGrupRef = New System.Windows.Forms.TextBox
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSubeFrame
        '
        Me.lblSubeFrame.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubeFrame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubeFrame.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSubeFrame.Location = New System.Drawing.Point(0, 281)
        Me.lblSubeFrame.Name = "lblSubeFrame"
        Me.lblSubeFrame.Size = New System.Drawing.Size(400, 72)
        Me.lblSubeFrame.TabIndex = 102
        '
        'lvStcGrup
        '
        Me.lvStcGrup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiGrupRef, Me.chSaticiGrupAd})
        Me.lvStcGrup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvStcGrup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvStcGrup.FullRowSelect = True
        Me.lvStcGrup.GridLines = True
        Me.lvStcGrup.HideSelection = False
        Me.lvStcGrup.Location = New System.Drawing.Point(0, 25)
        Me.lvStcGrup.MultiSelect = False
        Me.lvStcGrup.Name = "lvStcGrup"
        Me.lvStcGrup.Size = New System.Drawing.Size(400, 256)
        Me.lvStcGrup.TabIndex = 0
        Me.lvStcGrup.TabStop = False
        Me.lvStcGrup.View = System.Windows.Forms.View.Details
        '
        'chSaticiGrupRef
        '
        Me.chSaticiGrupRef.Text = "Grup Kodu"
        Me.chSaticiGrupRef.Width = 70
        '
        'chSaticiGrupAd
        '
        Me.chSaticiGrupAd.Text = "Grup Adı"
        Me.chSaticiGrupAd.Width = 300
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 353)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 52)
        Me.Panel2.TabIndex = 104
        '
        'btnSil
        '
        Me.btnSil.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(206, 15)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(75, 25)
        Me.btnSil.TabIndex = 6
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "&Sil"
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(116, 15)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 5
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(26, 15)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(75, 25)
        Me.btnYeni.TabIndex = 4
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(296, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(38, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "Grup Adı"
        '
        'txtSaticiGrupAd
        '
        Me.txtSaticiGrupAd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSaticiGrupAd.Location = New System.Drawing.Point(111, 316)
        Me.txtSaticiGrupAd.MaxLength = 20
        Me.txtSaticiGrupAd.Name = "txtSaticiGrupAd"
        Me.txtSaticiGrupAd.Size = New System.Drawing.Size(195, 20)
        Me.txtSaticiGrupAd.TabIndex = 2
        Me.txtSaticiGrupAd.Text = ""
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(38, 294)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Grup Kodu"
        '
        'txtSaticiGrupRef
        '
        Me.txtSaticiGrupRef.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSaticiGrupRef.Enabled = False
        Me.txtSaticiGrupRef.Location = New System.Drawing.Point(111, 294)
        Me.txtSaticiGrupRef.MaxLength = 4
        Me.txtSaticiGrupRef.Name = "txtSaticiGrupRef"
        Me.txtSaticiGrupRef.Size = New System.Drawing.Size(64, 20)
        Me.txtSaticiGrupRef.TabIndex = 1
        Me.txtSaticiGrupRef.Text = ""
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(400, 25)
        Me.BlendPanel1.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(396, 21)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "Satıcı Grupları"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSaticiGrup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(400, 405)
        Me.Controls.Add(Me.lvStcGrup)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSaticiGrupAd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSaticiGrupRef)
        Me.Controls.Add(Me.lblSubeFrame)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaticiGrup"
        Me.Text = "Satıcı Grup Giriş Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
