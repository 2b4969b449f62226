Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

End Class
