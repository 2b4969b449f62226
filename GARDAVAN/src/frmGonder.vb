' Windows form whose constructor builds its controls through InitializeComponent, and whose
' Dispose frees the component container before the base form's disposal.
Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

    Public pOdemeRef As Long
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, and only when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
