Partial Class frmLogs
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogs))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnListe = New System.Windows.Forms.Button
        Me.cbKulRef = New System.Windows.Forms.ComboBox
        Me.dtTarih1 = New System.Windows.Forms.DateTimePicker
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbIslemYeri = New System.Windows.Forms.ComboBox
        Me.dtTarih2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAra = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbLogIslemTip = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lvLogs = New System.Windows.Forms.ListView
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Me.Panel1.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnListe)
        Me.Panel1.Controls.Add(Me.cbKulRef)
        Me.Panel1.Controls.Add(Me.dtTarih1)
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbIslemYeri)
        Me.Panel1.Controls.Add(Me.dtTarih2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cbLogIslemTip)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 63)
        Me.Panel1.TabIndex = 55
        '
        'btnListe
        '
        Me.btnListe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListe.BackColor = System.Drawing.Color.Gainsboro
        Me.btnListe.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnListe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnListe.ForeColor = System.Drawing.Color.Black
        Me.btnListe.Location = New System.Drawing.Point(604, 19)
        Me.btnListe.Name = "btnListe"
        Me.btnListe.Size = New System.Drawing.Size(67, 32)
        Me.btnListe.TabIndex = 7
        Me.btnListe.TabStop = False
        Me.btnListe.Text = "&Liste"
        '
        'cbKulRef
        '
        Me.cbKulRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKulRef.Enabled = False
        Me.cbKulRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbKulRef.Location = New System.Drawing.Point(68, 30)
        Me.cbKulRef.Name = "cbKulRef"
        Me.cbKulRef.Size = New System.Drawing.Size(217, 22)
        Me.cbKulRef.TabIndex = 2
        '
        'dtTarih1
        '
        Me.dtTarih1.CustomFormat = "dd MMMM yyyy"
        Me.dtTarih1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtTarih1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTarih1.Location = New System.Drawing.Point(68, 8)
        Me.dtTarih1.Name = "dtTarih1"
        Me.dtTarih1.Size = New System.Drawing.Size(109, 20)
        Me.dtTarih1.TabIndex = 0
        Me.dtTarih1.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(688, 19)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(67, 32)
        Me.btnCikis.TabIndex = 8
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(301, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "İşlem Yeri"
        '
        'cbIslemYeri
        '
        Me.cbIslemYeri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIslemYeri.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbIslemYeri.Location = New System.Drawing.Point(358, 30)
        Me.cbIslemYeri.Name = "cbIslemYeri"
        Me.cbIslemYeri.Size = New System.Drawing.Size(111, 22)
        Me.cbIslemYeri.TabIndex = 4
        '
        'dtTarih2
        '
        Me.dtTarih2.CustomFormat = "dd MMMM yyyy"
        Me.dtTarih2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtTarih2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTarih2.Location = New System.Drawing.Point(177, 8)
        Me.dtTarih2.Name = "dtTarih2"
        Me.dtTarih2.Size = New System.Drawing.Size(108, 20)
        Me.dtTarih2.TabIndex = 1
        Me.dtTarih2.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Tarih Aralığı"
        '
        'btnAra
        '
        Me.btnAra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.Black
        Me.btnAra.Location = New System.Drawing.Point(520, 19)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(67, 32)
        Me.btnAra.TabIndex = 6
        Me.btnAra.Text = "&Ara"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(301, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 17)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "İşlem Tipi"
        '
        'cbLogIslemTip
        '
        Me.cbLogIslemTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLogIslemTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbLogIslemTip.Location = New System.Drawing.Point(358, 8)
        Me.cbLogIslemTip.Name = "cbLogIslemTip"
        Me.cbLogIslemTip.Size = New System.Drawing.Size(111, 22)
        Me.cbLogIslemTip.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Kullanıcı"
        '
        'lvLogs
        '
        Me.lvLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLogs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvLogs.FullRowSelect = True
        Me.lvLogs.GridLines = True
        Me.lvLogs.HideSelection = False
        Me.lvLogs.Location = New System.Drawing.Point(0, 88)
        Me.lvLogs.Name = "lvLogs"
        Me.lvLogs.Size = New System.Drawing.Size(776, 478)
        Me.lvLogs.TabIndex = 5
        Me.lvLogs.TabStop = False
        Me.lvLogs.View = System.Windows.Forms.View.Details
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(CType(1, VbPowerPack.BlendStyle), System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(776, 25)
        Me.BlendPanel1.TabIndex = 57
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(772, 21)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "İşlem Tarihçesi"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AxCrystalReport1
        '
        Me.AxCrystalReport1.Enabled = True
        Me.AxCrystalReport1.Location = New System.Drawing.Point(416, 168)
        Me.AxCrystalReport1.Name = "AxCrystalReport1"
        Me.AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        Me.AxCrystalReport1.TabIndex = 264
        '
        'frmLogs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(776, 566)
        Me.Controls.Add(Me.AxCrystalReport1)
        Me.Controls.Add(Me.lvLogs)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogs"
        Me.Text = "Yapılan İşlemlerin Gösterildiği Ekran (Log Tarihçesi)"
        Me.Panel1.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtTarih2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtTarih1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbKulRef As System.Windows.Forms.ComboBox
    Friend WithEvents cbLogIslemTip As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbIslemYeri As System.Windows.Forms.ComboBox
    Friend WithEvents lvLogs As System.Windows.Forms.ListView
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents btnListe As System.Windows.Forms.Button
    Friend WithEvents AxCrystalReport1 As AxCrystal.AxCrystalReport
End Class
