' Holds the fields and lifetime code of a Windows Forms window. It declares four DataSet objects,
' two Boolean flags, and the designer-declared controls: a tab control with four pages, four list
' views with their column headers, four check boxes, four buttons, a combo box, panels and labels.
' The constructor has InitializeComponent create and lay out those controls before anything else
' runs, then sends keystrokes. Dispose releases the designer's component container before handing
' off to the base Form.
Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four DataSets are created by field initializers, which run before the constructor body,
    ''' so each one already exists when InitializeComponent is called.
    ''' </summary>
    Private dsStc As New DataSet
    Private dsHsp As New DataSet
    Private dsOdm As New DataSet
    Private dsDty As New DataSet
    ''' <summary>
    ''' Starts True and lstLock starts False on every new instance, because field initializers run
    ''' for each construction.
    ''' </summary>
    Private fLoad As Boolean = True
    Private lstLock As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler with a Handles clause naming them
    ''' is attached to whatever control the field holds. Assigning a new control to a field moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcOnay As System.Windows.Forms.TabControl
    Friend WithEvents tpSatici As System.Windows.Forms.TabPage
    Friend WithEvents tpSaticiHesap As System.Windows.Forms.TabPage
    Friend WithEvents tpOdeme As System.Windows.Forms.TabPage
    Friend WithEvents tpOdemeDetay As System.Windows.Forms.TabPage
    Friend WithEvents chOnay As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSatici As System.Windows.Forms.ListView
    Friend WithEvents chKayitRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIstekTarih As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkSK_Satici As System.Windows.Forms.CheckBox
    Friend WithEvents chkSK_Hesap As System.Windows.Forms.CheckBox
    Friend WithEvents lvHesap As System.Windows.Forms.ListView
    Friend WithEvents chOnayHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRefHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRefHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRefHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKayitRefHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCodeHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvanHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulAdHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIstekTarihHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAdHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAdHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesapHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAdHsp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkSK_Odeme As System.Windows.Forms.CheckBox
    Friend WithEvents lvOdeme As System.Windows.Forms.ListView
    Friend WithEvents chOnayOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRefOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRefOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIslemRefOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKayitRefOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeTarih As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAdetOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTutarOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIstekTarihOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulAdOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAciklamaOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDetay As System.Windows.Forms.ListView
    Friend WithEvents chOnayDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnaySeviyeRefDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayAlanRefDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIslemRefDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKayitRefDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeRefDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvanDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAdDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAdDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesapDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAdDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKulAdDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayIstekTarihDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeTarihDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCodeDty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkSK_Detay As System.Windows.Forms.CheckBox
    Friend WithEvents btnReddet As System.Windows.Forms.Button
    Friend WithEvents btnOnayla As System.Windows.Forms.Button
    Friend WithEvents btnDetay As System.Windows.Forms.Button
    Friend WithEvents chOdemeRefOdm As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiRefHsp As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' BlendPanel is a panel type from the VbPowerPack library rather than System.Windows.Forms, so
    ''' the form needs that assembly referenced to build and run.
    ''' </summary>
    Friend WithEvents BlendPanel2 As VbPowerPack.BlendPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCizgi2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents lblCizgi As System.Windows.Forms.Label

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
        ' In SendKeys, "%" means Alt, so each call presses Alt once. The form is not shown yet, so
        ' the keystrokes go to whichever window is active at that moment. Two presses toggle Alt
        ' menu activation on and then off again, leaving no menu selected.
        SendKeys.Send("%")

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created nothing that needs it, hence the
        ' check. When disposing is False the call comes from finalization, where other managed
        ' objects may already be gone, so only the true path touches them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call is still needed on both paths, because it releases the window handle and
        ' disposes the child controls that the Form owns.
        MyBase.Dispose(disposing)
    End Sub

End Class
