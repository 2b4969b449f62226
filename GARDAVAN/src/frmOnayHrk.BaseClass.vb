Imports System.Security.Cryptography
Imports CysaRo
Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

End Class
