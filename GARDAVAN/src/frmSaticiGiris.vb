' Holds the state and control fields of a Windows Forms form declared as a partial class, so its
' other declarations share these same fields. The constructor first builds the controls through
' InitializeComponent and then sends keystrokes. Dispose releases the component container when the
' form is torn down. The SqlClient import lets this file use those types by their short names.
Imports System.Data.SqlClient

Partial Public Class frmSaticiGiris
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both flags start True for every new instance, and nothing in this file changes them.
    ''' </summary>
    Dim fLoad As Boolean = True
    Dim fCikis As Boolean = True
    ''' <summary>
    ''' Created along with the form, so it is never Nothing, and it starts with no tables.
    ''' </summary>
    Dim dsHsp As New DataSet
    ''' <summary>
    ''' Public, so code outside the form can read or set these references; both are 0 until
    ''' something assigns them.
    ''' </summary>
    Public pSaticiRef As Int64
    Public pSaticiHspRef As Int64

    ''' <summary>
    ''' Container for designer components. It can stay Nothing, which is why Dispose checks it
    ''' before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers on this class bind to these controls through Handles clauses, and
    ''' it rebinds them whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbBankaKod As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents rbIbanNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbHesapNo As System.Windows.Forms.RadioButton
    Friend WithEvents chkSilindiHsp As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAciklamaHsp As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbDovizRef As System.Windows.Forms.ComboBox
    Friend WithEvents txtIbanNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubeKod As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbSubeAd As System.Windows.Forms.ComboBox
    Friend WithEvents txtHesapNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbHesaplar As System.Windows.Forms.ComboBox
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents btnCikar As System.Windows.Forms.Button
    Friend WithEvents txtKulRefHsp As System.Windows.Forms.TextBox
    Friend WithEvents btnTemizle As System.Windows.Forms.Button
    Friend WithEvents txtOnayHsp As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Comes from the VbPowerPack library rather than System.Windows.Forms, so that assembly must
    ''' be referenced for the form to build.
    ''' </summary>
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents txtOnay As System.Windows.Forms.TextBox
    Friend WithEvents txtKulRef As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSilindi As System.Windows.Forms.CheckBox
    Friend WithEvents txtSistemTarihi As System.Windows.Forms.TextBox
    Friend WithEvents txtAciklama As System.Windows.Forms.TextBox
    Friend WithEvents cbSehir As System.Windows.Forms.ComboBox
    Friend WithEvents txtAdres As System.Windows.Forms.TextBox
    Friend WithEvents txtWebAdres As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailAdres As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtVergiDairesi As System.Windows.Forms.TextBox
    Friend WithEvents txtVergiNo As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
        ' SendKeys sends the Alt key to whichever window is active at this moment. The form is not
        ' shown yet, so that may be another window. The second press toggles Alt's menu mode back,
        ' so the pair ends where it started.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only when disposing is True, because during finalization
        ' they may already have been collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always calls the base class so that the form's own handle and child controls are
        ' released too.
        MyBase.Dispose(disposing)
    End Sub

End Class
