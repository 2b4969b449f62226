''' <summary>
''' Every Shared field here is Nothing until some code assigns it, and holds at most one instance of
''' its form type for the whole application.
''' </summary>
Public Class cls_Forms
    ''' <summary>
    ''' Being Shared, the reference belongs to the class, so any code can read or replace
    ''' cls_Forms.fAna without creating a cls_Forms object.
    ''' </summary>
    Public Shared fAna As frmAnaMenu
    '*****
    Public Shared fOdmGiris As frmOdemeGiris
    ''' <summary>
    ''' Assigning a new form here only replaces the reference; it neither closes nor disposes the
    ''' form held before.
    ''' </summary>
    Public Shared fOdm As frmOdemeler
    Public Shared fOdmDty As frmOdemeDetaylar
    Public Shared fOdmAkb As frmOdemeAkibet
    Public Shared fOdm_delimited As frmOdeme_Delimited
    Public Shared fOdm_fixed As frmOdeme_Fixed
    Public Shared fOdm_Exp As frmOdemeExp
    '*****
    Public Shared fStcAra As frmSaticiAra
    Public Shared fStc As frmSaticilar
    Public Shared fStcGrp As frmSaticiGrup
    Public Shared fSatici_delimited As frmSatici_Delimited
    Public Shared fSatici_fixed As frmSatici_Fixed
    Public Shared fH2Iban As frmHesap2Iban
    '*****
    Public Shared fFrm As frmFirmalar
    ''' <summary>
    ''' This class never resets a field when its form closes, so a non-Nothing value does not prove
    ''' the form is still open.
    ''' </summary>
    Public Shared fKln As frmKullanicilar
    Public Shared fKlnGrs As frmKullaniciGiris
    Public Shared fBnk As frmBankaSube
    Public Shared fBnkDzlt As frmBankaSubeDuzelt
    Public Shared fPrm As frmParametre
    Public Shared fOK As frmOnayKural
    Public Shared fKOT As frmKulOnayTanim
    Public Shared fKYT As frmKulYetkiTanim
    Public Shared fOnyHrk As frmOnayHrk
    Public Shared fOnyHrkTrh As frmOnayHrkTarihce
    Public Shared fSablon As frmSablon
    Public Shared fSablonExp As frmSablonExp
    '*****
    Public Shared fLogs As frmLogs
    Public Shared fmail As frmmail2WELVETO

    '*****
    Public Shared ftp As frmFTP2Welveto

End Class
