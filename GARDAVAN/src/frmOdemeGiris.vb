' Holds the state and controls of a Windows Forms form: three data sets, two Long references, a
' cls_Forms instance, a Boolean flag and designer-style control fields such as list view columns,
' tab pages, text boxes, combo boxes and a Crystal Reports ActiveX host. The constructor builds
' the controls through InitializeComponent and then sends two Alt keystrokes. Dispose releases the
' component container before handing off to the base Form. The controls are declared WithEvents,
' so any Handles clauses in this partial class attach to whichever control instance is assigned to
' the field.
Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created by the field initializer, so the data set already exists before InitializeComponent
    ''' or any handler runs and is never Nothing on first use.
    ''' </summary>
    Private dsOdm As New DataSet
    Private dsHsp As New DataSet
    ''' <summary>
    ''' Public, unlike the other two data sets, so code outside the form can read it or replace it.
    ''' It starts out empty.
    ''' </summary>
    Public dsDty As New DataSet
    ''' <summary>
    ''' A Long defaults to 0 until it is assigned. Because it is Public, a caller can set it before
    ''' the form is shown.
    ''' </summary>
    Public pOdemeRef As Long
    Public pOdemeDtyRef As Long
    ''' <summary>
    ''' Public and created when the form is constructed, so every form instance gets its own
    ''' cls_Forms object.
    ''' </summary>
    Public fOdmGiris As New cls_Forms
    ''' <summary>
    ''' Declared apart from the other control fields but still WithEvents, so assigning a Label here
    ''' wires any handlers declared for it.
    ''' </summary>
    Friend WithEvents lblAciklamaInfo As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts as False. A Boolean field keeps its value between event calls for the life of the
    ''' form instance.
    ''' </summary>
    Private siraTip As Boolean = False

    ''' <summary>
    ''' Container that non-control components register with. It can stay Nothing when no such
    ''' component is added, which is why Dispose checks it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSil As System.Windows.Forms.Button
    Friend WithEvents btnYeni As System.Windows.Forms.Button
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chSaticiRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSaticiCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chUnvan As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBankaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSubeAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHesap As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDovizAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSilindi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOnayDurumAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSeciliSil As System.Windows.Forms.Button
    Friend WithEvents chkSecKaldir As System.Windows.Forms.CheckBox
    Friend WithEvents lvOdemeDetay As System.Windows.Forms.ListView
    Friend WithEvents chTutar As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSatirAciklama As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRefBilgi As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpGenel As System.Windows.Forms.TabPage
    Friend WithEvents tpDetay As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDosyaAd As System.Windows.Forms.TextBox
    Friend WithEvents txtSistemTarihi As System.Windows.Forms.TextBox
    Friend WithEvents txtKulRef As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSatirAciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtRefBilgi As System.Windows.Forms.TextBox
    Friend WithEvents btnSilDetay As System.Windows.Forms.Button
    Friend WithEvents btnEkle As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbHesaplar As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUnvan As System.Windows.Forms.TextBox
    Friend WithEvents txtSaticiCode As System.Windows.Forms.TextBox
    Friend WithEvents lblAdet As System.Windows.Forms.Label
    Friend WithEvents lblTutar As System.Windows.Forms.Label
    Friend WithEvents txtOnay As System.Windows.Forms.TextBox
    Friend WithEvents chkSilindi As System.Windows.Forms.CheckBox
    Friend WithEvents txtAciklama As System.Windows.Forms.TextBox
    Friend WithEvents dtOdemeTarih As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtOdemeRef As System.Windows.Forms.TextBox
    Friend WithEvents txtOnayHesap As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkSilindiHesap As System.Windows.Forms.CheckBox
    Friend WithEvents chOdemeDetayRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnTemizle As System.Windows.Forms.Button
    Friend WithEvents txtUKod As System.Windows.Forms.TextBox
    Friend WithEvents chUKod As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents txtTutarDetay As Shorty.Windows.Forms.NumericTextBox
    Friend WithEvents tcBaslik As System.Windows.Forms.TabControl
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents chSilindiAd2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtOdemeDetayRef As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnEkleHizli As System.Windows.Forms.Button
    Friend WithEvents lblBankaAd As System.Windows.Forms.Label
    Friend WithEvents btnAraCode As System.Windows.Forms.Button
    Friend WithEvents btnAraUnvan As System.Windows.Forms.Button
    Friend WithEvents lblArka2 As System.Windows.Forms.Label
    Friend WithEvents lblArka1 As System.Windows.Forms.Label
    Friend WithEvents lblArka3 As System.Windows.Forms.Label
    Friend WithEvents chOnaySvySonHrk As System.Windows.Forms.ColumnHeader
    Friend WithEvents TaskPane1 As VbPowerPack.TaskPane
    Friend WithEvents TaskFrame3 As VbPowerPack.TaskFrame
    Friend WithEvents TaskPane2 As VbPowerPack.TaskPane
    Friend WithEvents TaskFrame2 As VbPowerPack.TaskFrame
    Friend WithEvents lblGonder As System.Windows.Forms.LinkLabel
    Friend WithEvents btnListe As System.Windows.Forms.Button
    ''' <summary>
    ''' Hosts the Crystal Reports ActiveX control. As an Ax wrapper it needs the COM component
    ''' registered on the machine when InitializeComponent creates it.
    ''' </summary>
    Friend WithEvents AxCrystalReport1 As AxCrystal.AxCrystalReport
    Friend WithEvents chAkibetAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAkibet As System.Windows.Forms.TextBox
    Friend WithEvents btnKopyala As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbOdemeTipi As System.Windows.Forms.ComboBox
    Friend WithEvents chOdemeTipi As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOdemeTipiAd As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it creates and assigns the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' In SendKeys syntax "%" is the Alt key. Sending it twice presses Alt and then presses it
        ' again, so the second press reverses any menu activation the first one caused. SendKeys
        ' delivers keys to whichever window is active, not to a particular form.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not during finalization. Managed
        ' components are released only in that case, and the null check covers forms that never
        ' created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base Form always releases its own handle and child controls
        ' whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
