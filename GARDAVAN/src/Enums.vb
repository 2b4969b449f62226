'Formların adıyla kullandığı sabit değerler. Değerler diğer dosyaların aynı iş için yazdığı sayılardır:
'Onay durumu (OnayDurumlari) 0 onay gerekmedi, 1 onay bekliyor, 2 reddedildi, 3 onaylandı;
'onay alanı 1 Satıcı, 2 Ödeme, 3 Ödeme Detay, 4 Satıcı Hesap; onay işlemi 1 ekle/güncelle, 2 sil;
'şablon yeri 0 Ödeme, 1 Satıcı; şablon tipi 0 ayraçlı, 1 sabit uzunluklu; log işlem tipi Globals.cLOG_ISLEM_TIP_*.

'frmOdemeGiris.SupplierSearch (frmOdemeGiris.SaveDetails ve frmSaticiAra aynı süzgeçte 0, 3 ve 2 yazıyor)
Public Enum eOnayDurum As Byte
    OnaylandıBakiyeyeİşlendi = 0
    OnayBekliyor = 1
    OnaylandıAmaReddedildi = 2
    BekliyorAmaOnaylandı = 3
End Enum

'frmSaticiGiris.Accounts/.Save. Sınıf sabitleri: txtOnayHsp.Tag (Byte) onayDurum.Onaylandı.ToString ile karşılaştırılıyor,
'bu yüzden ToString sayıyı vermeli
Public NotInheritable Class onayDurum
    Public Const Beklemede As Byte = 1
    Public Const Reddedildi As Byte = 2
    Public Const Onaylandı As Byte = 3
End Class

'frmOdeme_Fixed
Public Enum SablonYeri
    Odeme = 0
End Enum

Public Enum OnayTipi
    SaticiKayit = 1
    OdemeEftKayit = 2
    OdemeDetayKayit = 3
    SaticiHesapKayit = 4
End Enum

Public Enum OnayAlanlar
    Satici = 1
    Odeme = 2
    OdemeDetay = 3
    SaticiHesap = 4
End Enum

Public Enum OnayIslemTip
    Yeni = 1
End Enum

Public Enum OnayDrmlar
    OnayBekliyor = 1
End Enum

'frmSatici_Delimited
Public Enum cls_SablonYeri
    _Satici = 1
End Enum

Public Enum cls_SablonTipi
    Delimited = 0
End Enum

Public Enum cls_Onay
    Onaylanmis = 0
    Onaylanmamis = 1
End Enum

Public Enum cls_OnayAlani
    _Satici = 1
    _SaticiHesabi = 4
End Enum

Public Enum cls_OnayIslem
    _Yeni = 1
End Enum

'İçe aktarılan yeni kaydın log satırı: diğer içe aktarma ekranları (frmSatici_Fixed, frmOdeme_Delimited,
'frmOdeme_Fixed) aynı yere 10 (cLOG_ISLEM_TIP_VERI_IMP) yazıyor
Public Enum cls_LogIslem As Byte
    _Yeni = 10
End Enum

'frmKullanicilar
Public Enum IslemTipi As Byte
    Sil = 3
End Enum

'frmFTP2Welveto (frmsFtp aynı log için 6 yazıyor, cLOG_ISLEM_TIP_TRANSFER)
Partial Public Class cls_Log
    Public Enum EnmIslemTip As Byte
        WelvetoTransfer = 6
    End Enum
End Class
