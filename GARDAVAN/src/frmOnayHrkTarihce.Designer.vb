Partial Class frmOnayHrkTarihce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gereklidir
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOnayHrkTarihce))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lvOnayTrh = New System.Windows.Forms.ListView
        Me.AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnListe = New System.Windows.Forms.Button
        Me.dtOdemeTarih1 = New System.Windows.Forms.DateTimePicker
        Me.btnCikis = New System.Windows.Forms.Button
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.cbOnaySeviyeRef = New System.Windows.Forms.ComboBox
        Me.cbOnayAlanRef = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtOdemeTarih2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAra = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbOnay = New System.Windows.Forms.ComboBox
        Me.BlendPanel1.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(784, 24)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(780, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Onay İşlem Tarihçesi"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvOnayTrh
        '
        Me.lvOnayTrh.BackColor = System.Drawing.Color.White
        Me.lvOnayTrh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOnayTrh.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOnayTrh.FullRowSelect = True
        Me.lvOnayTrh.GridLines = True
        Me.lvOnayTrh.HideSelection = False
        Me.lvOnayTrh.Location = New System.Drawing.Point(0, 96)
        Me.lvOnayTrh.MultiSelect = False
        Me.lvOnayTrh.Name = "lvOnayTrh"
        Me.lvOnayTrh.Size = New System.Drawing.Size(784, 421)
        Me.lvOnayTrh.TabIndex = 101
        Me.lvOnayTrh.View = System.Windows.Forms.View.Details
        '
        'AxCrystalReport1
        '
        Me.AxCrystalReport1.Enabled = True
        Me.AxCrystalReport1.Location = New System.Drawing.Point(608, 272)
        Me.AxCrystalReport1.Name = "AxCrystalReport1"
        Me.AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        Me.AxCrystalReport1.TabIndex = 265
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnListe)
        Me.Panel1.Controls.Add(Me.dtOdemeTarih1)
        Me.Panel1.Controls.Add(Me.btnCikis)
        Me.Panel1.Controls.Add(Me.cbFirma)
        Me.Panel1.Controls.Add(Me.cbOnaySeviyeRef)
        Me.Panel1.Controls.Add(Me.cbOnayAlanRef)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.dtOdemeTarih2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnAra)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cbOnay)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 72)
        Me.Panel1.TabIndex = 266
        '
        'btnListe
        '
        Me.btnListe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListe.BackColor = System.Drawing.Color.Gainsboro
        Me.btnListe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnListe.ForeColor = System.Drawing.Color.DarkRed
        Me.btnListe.Location = New System.Drawing.Point(646, 25)
        Me.btnListe.Name = "btnListe"
        Me.btnListe.Size = New System.Drawing.Size(58, 32)
        Me.btnListe.TabIndex = 314
        Me.btnListe.TabStop = False
        Me.btnListe.Text = "&Liste"
        '
        'dtOdemeTarih1
        '
        Me.dtOdemeTarih1.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih1.Location = New System.Drawing.Point(51, 35)
        Me.dtOdemeTarih1.Name = "dtOdemeTarih1"
        Me.dtOdemeTarih1.Size = New System.Drawing.Size(108, 20)
        Me.dtOdemeTarih1.TabIndex = 302
        Me.dtOdemeTarih1.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCikis.Location = New System.Drawing.Point(715, 25)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(58, 32)
        Me.btnCikis.TabIndex = 313
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        '
        'cbFirma
        '
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.Location = New System.Drawing.Point(51, 11)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(215, 22)
        Me.cbFirma.TabIndex = 301
        '
        'cbOnaySeviyeRef
        '
        Me.cbOnaySeviyeRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnaySeviyeRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnaySeviyeRef.Location = New System.Drawing.Point(372, 35)
        Me.cbOnaySeviyeRef.Name = "cbOnaySeviyeRef"
        Me.cbOnaySeviyeRef.Size = New System.Drawing.Size(90, 22)
        Me.cbOnaySeviyeRef.TabIndex = 305
        '
        'cbOnayAlanRef
        '
        Me.cbOnayAlanRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnayAlanRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnayAlanRef.Location = New System.Drawing.Point(465, 35)
        Me.cbOnayAlanRef.Name = "cbOnayAlanRef"
        Me.cbOnayAlanRef.Size = New System.Drawing.Size(99, 22)
        Me.cbOnayAlanRef.TabIndex = 306
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(465, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 17)
        Me.Label7.TabIndex = 312
        Me.Label7.Text = "İşlem Yeri"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(372, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 17)
        Me.Label3.TabIndex = 311
        Me.Label3.Text = "Onay Seviyesi"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 14)
        Me.Label6.TabIndex = 310
        Me.Label6.Text = "Firmalar"
        '
        'dtOdemeTarih2
        '
        Me.dtOdemeTarih2.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih2.Location = New System.Drawing.Point(159, 35)
        Me.dtOdemeTarih2.Name = "dtOdemeTarih2"
        Me.dtOdemeTarih2.Size = New System.Drawing.Size(108, 20)
        Me.dtOdemeTarih2.TabIndex = 303
        Me.dtOdemeTarih2.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 17)
        Me.Label2.TabIndex = 309
        Me.Label2.Text = "Tarih"
        '
        'btnAra
        '
        Me.btnAra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAra.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAra.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAra.ForeColor = System.Drawing.Color.DarkRed
        Me.btnAra.Location = New System.Drawing.Point(579, 25)
        Me.btnAra.Name = "btnAra"
        Me.btnAra.Size = New System.Drawing.Size(58, 32)
        Me.btnAra.TabIndex = 308
        Me.btnAra.TabStop = False
        Me.btnAra.Text = "&Ara"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(279, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 17)
        Me.Label5.TabIndex = 307
        Me.Label5.Text = "Onay Durumu"
        '
        'cbOnay
        '
        Me.cbOnay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOnay.Location = New System.Drawing.Point(279, 35)
        Me.cbOnay.Name = "cbOnay"
        Me.cbOnay.Size = New System.Drawing.Size(89, 22)
        Me.cbOnay.TabIndex = 304
        '
        'frmOnayHrkTarihce
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(784, 517)
        Me.Controls.Add(Me.lvOnayTrh)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.AxCrystalReport1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOnayHrkTarihce"
        Me.Text = "Onay İşlem Tarihçesi"
        Me.BlendPanel1.ResumeLayout(False)
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvOnayTrh As System.Windows.Forms.ListView
    Friend WithEvents AxCrystalReport1 As AxCrystal.AxCrystalReport
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnListe As System.Windows.Forms.Button
    Friend WithEvents dtOdemeTarih1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents cbOnaySeviyeRef As System.Windows.Forms.ComboBox
    Friend WithEvents cbOnayAlanRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtOdemeTarih2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAra As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbOnay As System.Windows.Forms.ComboBox
End Class
