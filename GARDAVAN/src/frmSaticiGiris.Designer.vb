Partial Class frmSaticiGiris
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUnvan As System.Windows.Forms.TextBox
    Friend WithEvents txtSaticiCode As System.Windows.Forms.TextBox
    Friend WithEvents txtSaticiRef As System.Windows.Forms.TextBox
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblBaslik As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbSaticiGrupRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbSehirHsp As System.Windows.Forms.ComboBox
    Friend WithEvents txtReferans As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTCKimlikNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBankaKod As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cbOdemeTipi As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
