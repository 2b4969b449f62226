<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSifre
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSifreYeniTekrar As System.Windows.Forms.TextBox
    Friend WithEvents txtSifreYeni As System.Windows.Forms.TextBox
    Friend WithEvents txtSifreEski As System.Windows.Forms.TextBox
    Friend WithEvents cbKulRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EncrAK1 As encryptSTR.EncrAK
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSifre))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtSifreYeniTekrar = New System.Windows.Forms.TextBox
        Me.txtSifreYeni = New System.Windows.Forms.TextBox
        Me.txtSifreEski = New System.Windows.Forms.TextBox
        Me.cbKulRef = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.EncrAK1 = New encryptSTR.EncrAK
        Me.BlendPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.GradientHorizontal, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label3)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(298, 24)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(294, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Şifre Değiştir"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 155)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(298, 52)
        Me.Panel2.TabIndex = 20
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(104, 15)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 1
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Kaydet"
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(197, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "Çıkış"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtSifreYeniTekrar)
        Me.Panel1.Controls.Add(Me.txtSifreYeni)
        Me.Panel1.Controls.Add(Me.txtSifreEski)
        Me.Panel1.Controls.Add(Me.cbKulRef)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(298, 131)
        Me.Panel1.TabIndex = 26
        '
        'txtSifreYeniTekrar
        '
        Me.txtSifreYeniTekrar.Location = New System.Drawing.Point(105, 92)
        Me.txtSifreYeniTekrar.MaxLength = 50
        Me.txtSifreYeniTekrar.Name = "txtSifreYeniTekrar"
        Me.txtSifreYeniTekrar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSifreYeniTekrar.Size = New System.Drawing.Size(167, 20)
        Me.txtSifreYeniTekrar.TabIndex = 3
        Me.txtSifreYeniTekrar.Text = ""
        '
        'txtSifreYeni
        '
        Me.txtSifreYeni.Location = New System.Drawing.Point(105, 70)
        Me.txtSifreYeni.MaxLength = 50
        Me.txtSifreYeni.Name = "txtSifreYeni"
        Me.txtSifreYeni.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSifreYeni.Size = New System.Drawing.Size(167, 20)
        Me.txtSifreYeni.TabIndex = 2
        Me.txtSifreYeni.Text = ""
        '
        'txtSifreEski
        '
        Me.txtSifreEski.Location = New System.Drawing.Point(105, 48)
        Me.txtSifreEski.MaxLength = 50
        Me.txtSifreEski.Name = "txtSifreEski"
        Me.txtSifreEski.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSifreEski.Size = New System.Drawing.Size(167, 20)
        Me.txtSifreEski.TabIndex = 1
        Me.txtSifreEski.Text = ""
        '
        'cbKulRef
        '
        Me.cbKulRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKulRef.Location = New System.Drawing.Point(105, 16)
        Me.cbKulRef.Name = "cbKulRef"
        Me.cbKulRef.Size = New System.Drawing.Size(167, 22)
        Me.cbKulRef.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 22)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Yeni Şifre Tekrar"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 22)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Yeni Şifre"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 22)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Eski Şifre"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 22)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Kullanıcı Adı"
        '
        'EncrAK1
        '
        Me.EncrAK1.BackColor = System.Drawing.Color.Gray
        Me.EncrAK1.Enabled = False
        Me.EncrAK1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.EncrAK1.ForeColor = System.Drawing.Color.Transparent
        Me.EncrAK1.Location = New System.Drawing.Point(208, 96)
        Me.EncrAK1.Name = "EncrAK1"
        Me.EncrAK1.Size = New System.Drawing.Size(56, 40)
        Me.EncrAK1.TabIndex = 300
        Me.EncrAK1.Visible = False
        '
        'frmSifre
        '
        Me.AcceptButton = Me.btnKaydet
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(298, 207)
        Me.Controls.Add(Me.EncrAK1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSifre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kullanıcı Şifre Değiştir"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
