-- GARDAVAN database in its plainest working form (SQLite; replaces the Access file).
-- Make a database: sqlite3 GARDAVAN.mdb < schema.sql
-- Login: firm DEMO, user admin, password admin (Sifre holds EncrAK.Encrypt_Stream("admin")).
-- Saved queries are views; dates are stored as 'yyyy-MM-dd HH:mm:ss'.

-- lookup tables
CREATE TABLE OnayDurumlari (OnayDurumRef INT PRIMARY KEY, OnayDurumAd TEXT COLLATE NOCASE);
INSERT INTO OnayDurumlari VALUES (0, ''), (1, 'Onay Bekliyor'), (2, 'Reddedildi'), (3, 'Onaylandı');

CREATE TABLE SilindiDurumlari (SilindiRef INT PRIMARY KEY, SilindiAd TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE);
INSERT INTO SilindiDurumlari VALUES (0, 'Hayır', 'Aktif'), (1, 'Evet', 'Silindi');

CREATE TABLE LogIslemTipleri (LogIslemRef INT PRIMARY KEY, LogIslemAd TEXT COLLATE NOCASE);
INSERT INTO LogIslemTipleri VALUES (1, 'Ekleme'), (2, 'Güncelleme'), (3, 'Silme'), (4, 'Dosya Oluşturma'), (5, 'Şifre Değişikliği'),
 (6, 'Transfer'), (7, 'Talimat'), (9, 'Ödeme Listesi'), (10, 'Veri Yükleme'), (11, 'Veri Aktarma');

CREATE TABLE LogTablolari (LogTabloRef TEXT COLLATE NOCASE PRIMARY KEY, LogTabloAd TEXT COLLATE NOCASE, YetkiAlanRef INT);
INSERT INTO LogTablolari VALUES ('Firma_Log', 'Firmalar', 2), ('Kullanicilar_Log', 'Kullanıcılar', 0), ('Odeme_Log', 'Ödemeler', 3),
 ('OdemeDetay_Log', 'Ödeme Detayları', 3), ('Satici_Log', 'Satıcılar', 4), ('SaticiHesap_Log', 'Satıcı Hesapları', 4);

CREATE TABLE DovizTurleri (DovizRef INT PRIMARY KEY, DovizAd TEXT COLLATE NOCASE, DovizAdInt TEXT COLLATE NOCASE, DovizKodWelveto INT, KurusAd TEXT COLLATE NOCASE);
INSERT INTO DovizTurleri VALUES (0, 'TL', 'TRY', 1, 'Kuruş'), (1, 'USD', 'USD', 2, 'Cent'), (2, 'EUR', 'EUR', 3, 'Cent'), (3, 'GBP', 'GBP', 4, 'Pence');

CREATE TABLE Sehirler (SehirKod INT PRIMARY KEY, SehirAd TEXT COLLATE NOCASE);
INSERT INTO Sehirler VALUES (0, ''), (1, 'ADANA'), (6, 'ANKARA'), (7, 'ANTALYA'), (16, 'BURSA'), (34, 'İSTANBUL'), (35, 'İZMİR'), (41, 'KOCAELİ');

CREATE TABLE OdemeTipleri (OdemeTipi TEXT COLLATE NOCASE PRIMARY KEY, OdemeTipAd TEXT COLLATE NOCASE, SiraNo INT);
INSERT INTO OdemeTipleri VALUES ('99', 'Hvl/Eft', 1), ('01', 'Kira', 2), ('02', 'Maaş', 3), ('03', 'Fatura', 4), ('04', 'Aidat', 5), ('05', 'Diğer', 6);

CREATE TABLE Akibet (AkibetRef TEXT COLLATE NOCASE PRIMARY KEY, AkibetAd TEXT COLLATE NOCASE);
INSERT INTO Akibet VALUES ('00', 'İŞLEM BAŞARILI'), ('01', 'İŞLEM BAŞARILI - EFT GÖNDERİLDİ'), ('02', 'ALICI HESAP BULUNAMADI'),
 ('03', 'ALICI HESAP KAPALI'), ('04', 'BAKİYE YETERSİZ'), ('05', 'ALICI BİLGİLERİ HATALI'), ('99', 'DİĞER HATA');

-- banks and branches (46 is the program's own bank)
CREATE TABLE Bankalar (BankaKod INT PRIMARY KEY, BankaAd TEXT COLLATE NOCASE, Silindi INT DEFAULT 0, BankaAdUzun TEXT COLLATE NOCASE);
INSERT INTO Bankalar VALUES (46, 'WELVETO', 0, 'WELVETO BANKASI A.Ş.'), (10, 'ZİRAAT', 0, 'T.C. ZİRAAT BANKASI A.Ş.'),
 (12, 'HALKBANK', 0, 'TÜRKİYE HALK BANKASI A.Ş.'), (62, 'GARANTİ', 0, 'TÜRKİYE GARANTİ BANKASI A.Ş.'), (64, 'İŞ BANKASI', 0, 'TÜRKİYE İŞ BANKASI A.Ş.');

CREATE TABLE Subeler (BankaKod INT, SubeKod INT, SubeAd TEXT COLLATE NOCASE, SehirKod INT, Silindi INT DEFAULT 0, PRIMARY KEY (BankaKod, SubeKod));
INSERT INTO Subeler VALUES (46, 101, 'MERKEZ', 34, 0), (46, 102, 'KADIKÖY', 34, 0), (46, 201, 'KIZILAY', 6, 0), (46, 301, 'ALSANCAK', 35, 0),
 (10, 1, 'ANKARA MERKEZ', 6, 0), (10, 2, 'İSTANBUL MERKEZ', 34, 0), (12, 1, 'ANKARA', 6, 0), (62, 1, 'KARAKÖY', 34, 0), (64, 1, 'BEYOĞLU', 34, 0), (64, 2, 'BORNOVA', 35, 0);

CREATE TABLE Subeler_Welveto (BankaKod INT, SubeKod INT PRIMARY KEY, SubeAd TEXT COLLATE NOCASE, SehirKod INT, Silindi INT DEFAULT 0);
INSERT INTO Subeler_Welveto SELECT BankaKod, SubeKod, SubeAd, SehirKod, Silindi FROM Subeler WHERE BankaKod = 46;

CREATE TABLE Bankalar_Temp (BankaKod INT, BankaAd TEXT COLLATE NOCASE, BankaAdUzun TEXT COLLATE NOCASE);
CREATE TABLE Subeler_Temp (BankaKod INT, SubeKod INT, SubeAd TEXT COLLATE NOCASE, SehirKod INT);

-- parameters
CREATE TABLE Parametre (ParametreRef TEXT COLLATE NOCASE PRIMARY KEY, ParametreAd TEXT COLLATE NOCASE, Grup TEXT COLLATE NOCASE, Ondeger TEXT COLLATE NOCASE);
INSERT INTO Parametre VALUES
 ('DT_DOSYA_GELEN', 'Gelen dosya klasörü', 'Firma', ''), ('DT_DOSYA_GIDEN', 'Giden dosya klasörü', 'Firma', ''),
 ('DT_DOSYA_DOC', 'Doküman klasörü', 'Firma', ''), ('DT_DEKONT_KARAKTER', 'Dekontta firma adı karakter sayısı', 'Firma', '5'),
 ('DT_SATIR_ACIKLAMA', 'Satır açıklaması dekonta', 'Firma', '0'), ('DT_SATIR_ACIKLAMA_UZUN', 'Satır açıklaması uzunluğu', 'Firma', '100'),
 ('DT_DEKONTUNVAN_KARAKTER_LIMIT', 'Dekont ünvan karakter limiti', 'Firma', '0'), ('DT_DOSYA_SIFRE', 'Talimat dosyası şifreli', 'Firma', '0'),
 ('DT_SATIR_ACIKLAMA_EFT', 'EFT satır açıklamasına ünvan', 'Firma', '0'),
 ('TR_FTP_IP', 'FTP adresi', 'Transfer', '127.0.0.1'), ('TR_FTP_KULAD', 'FTP kullanıcı adı', 'Transfer', 'gardavan'),
 ('TR_FTP_SIFRE', 'FTP şifresi', 'Transfer', 'lYtsYkollDlZjUAkWRQcYg=='), ('TR_EMAIL_ODM', 'Ödeme e-posta adresi', 'Transfer', 'talimat@welveto.example'),
 ('TR_EMAILCC_ODM', 'Ödeme e-posta CC', 'Transfer', ''), ('TR_EMAILBCC_ODM', 'Ödeme e-posta BCC', 'Transfer', ''),
 ('TR_EMAIL_MAAS', 'Maaş e-posta adresi', 'Transfer', ''), ('TR_DOSYA_GONDERIM', 'Dosya gönderim şekli', 'Transfer', ''),
 ('ONY_SATICI', 'Satıcı onay seviye sayısı', 'Onay', '2'), ('OS_ONAY_SEVIYE', 'Onay seviye sayısı', 'Onay', '2');

CREATE TABLE FirmaParametre (FirmaRef INT, ParametreRef TEXT COLLATE NOCASE, Deger TEXT COLLATE NOCASE, PRIMARY KEY (FirmaRef, ParametreRef));

CREATE TABLE Sonnum (TabloAd TEXT COLLATE NOCASE PRIMARY KEY, SonNo INT, SqlGuncelle TEXT COLLATE NOCASE);
INSERT INTO Sonnum VALUES ('Firma', 1, 'SELECT MAX(FirmaRef) FROM Firma'), ('Kullanicilar', 1, 'SELECT MAX(KulRef) FROM Kullanicilar'),
 ('Odeme', 0, 'SELECT MAX(OdemeRef) FROM Odeme'), ('OdemeDetay', 0, 'SELECT MAX(OdemeDetayRef) FROM OdemeDetay'),
 ('Satici', 0, 'SELECT MAX(SaticiRef) FROM Satici'), ('SaticiHesap', 0, 'SELECT MAX(SaticiHspRef) FROM SaticiHesap'),
 ('SaticiGrup', 0, 'SELECT MAX(SaticiGrupRef) FROM SaticiGrup'), ('TalimatImza', 0, 'SELECT MAX(TlmImzaRef) FROM TalimatImza'),
 ('Sablon', 0, 'SELECT MAX(SablonRef) FROM Sablon'), ('SablonExp', 0, 'SELECT MAX(SablonRef) FROM SablonExp');

-- firms and users
CREATE TABLE Firma (FirmaRef INT PRIMARY KEY, FirmaAd TEXT COLLATE NOCASE, SubeKod INT, HesapTip INT, HesapNo INT, Hesap TEXT COLLATE NOCASE,
 IbanNo TEXT COLLATE NOCASE, DovizRef INT, URF INT, VergiNo TEXT COLLATE NOCASE, VergiDairesi TEXT COLLATE NOCASE, TalimatAd TEXT COLLATE NOCASE,
 OnaySeviyeRef INT, Silindi INT DEFAULT 0, Aciklama TEXT COLLATE NOCASE, KulRef INT);
INSERT INTO Firma VALUES (1, 'DEMO', 101, 0, 1234567, '1234567', '', 0, 1234567, '1234567890', 'MERKEZ', 'DEMO A.Ş.', 2, 0, '', 1);

CREATE TABLE Kullanicilar (KulRef INT PRIMARY KEY, KulAd TEXT COLLATE NOCASE, Sifre TEXT, AdSoyad TEXT COLLATE NOCASE, Silindi INT DEFAULT 0, KulGrup INT DEFAULT 0);
INSERT INTO Kullanicilar VALUES (1, 'admin', 'sQ4rlQpZyUnL69m4LNXujQ==', 'Sistem Yöneticisi', 0, 1);

CREATE TABLE TalimatImza (TlmImzaRef INT PRIMARY KEY, TlmImzaKisaAd TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE, SiraNo INT DEFAULT 0);

-- rights
CREATE TABLE YetkiAlanlari (YetkiAlanRef INT PRIMARY KEY, YetkiAlanAd TEXT COLLATE NOCASE);
INSERT INTO YetkiAlanlari VALUES (2, 'Firmalar'), (3, 'Ödemeler'), (4, 'Satıcılar'), (5, 'Bankalar / Şubeler'), (6, 'Parametreler'), (7, 'İşlem Tarihçesi');

CREATE TABLE YetkiIslemleri (YetkiIslemRef INT PRIMARY KEY, YetkiIslemAd TEXT COLLATE NOCASE);
INSERT INTO YetkiIslemleri VALUES (1, 'Bakma'), (2, 'Giriş / Düzeltme'), (3, 'Silme'), (4, 'Veri Yükleme'), (5, 'Dosya Oluşturma'),
 (6, 'Talimat'), (7, 'Dosya Transferi'), (8, 'İşlem Tarihçesi'), (9, 'Tüm Kullanıcıların Tarihçesi'), (10, 'Veri Aktarma');

CREATE TABLE YetkiMatrix (YetkiAlanRef INT, YetkiIslemRef INT, PRIMARY KEY (YetkiAlanRef, YetkiIslemRef));
INSERT INTO YetkiMatrix VALUES (2, 1), (2, 2), (2, 3), (2, 8), (3, 1), (3, 2), (3, 3), (3, 4), (3, 5), (3, 6), (3, 7), (3, 8), (3, 10),
 (4, 1), (4, 2), (4, 3), (4, 4), (4, 8), (5, 1), (5, 2), (5, 3), (5, 4), (6, 1), (6, 2), (7, 1), (7, 9);

CREATE TABLE KullaniciYetki (KulRef INT, FirmaRef INT, YetkiAlanRef INT, YetkiIslemRef INT);
INSERT INTO KullaniciYetki SELECT 1, 1, YetkiAlanRef, YetkiIslemRef FROM YetkiMatrix;
INSERT INTO FirmaParametre SELECT 1, ParametreRef, Ondeger FROM Parametre WHERE Grup = 'Firma';

-- approvals
CREATE TABLE OnayAlanlari (OnayAlanRef INT PRIMARY KEY, OnayAlanAd TEXT COLLATE NOCASE, FirmaRefOzel INT);
INSERT INTO OnayAlanlari VALUES (1, 'Satıcı', 0), (2, 'Ödeme', NULL), (3, 'Ödeme Detay', NULL), (4, 'Satıcı Hesap', 0);

CREATE TABLE OnayIslemleri (OnayIslemRef INT PRIMARY KEY, OnayIslemAd TEXT COLLATE NOCASE);
INSERT INTO OnayIslemleri VALUES (1, 'Ekleme / Güncelleme'), (2, 'Silme'), (3, 'Dosya Oluşturma'), (4, 'Talimat'), (5, 'Gönderim');

CREATE TABLE OnayMatrix (OnayAlanRef INT, OnayIslemRef INT, PRIMARY KEY (OnayAlanRef, OnayIslemRef));
INSERT INTO OnayMatrix VALUES (1, 1), (1, 2), (2, 1), (2, 2), (2, 3), (2, 4), (2, 5), (3, 1), (3, 2), (4, 1), (4, 2);

CREATE TABLE OnaySeviye (OnaySeviyeRef INT PRIMARY KEY, OnaySeviyeAd TEXT COLLATE NOCASE);
INSERT INTO OnaySeviye VALUES (1, '1 Seviyeli Onay'), (2, '2 Seviyeli Onay');
CREATE TABLE OnaySeviyeSabit (OnaySeviyeRef INT PRIMARY KEY, OnaySeviyeAd TEXT COLLATE NOCASE);
INSERT INTO OnaySeviyeSabit VALUES (1, '1 Seviyeli Onay'), (2, '2 Seviyeli Onay');

CREATE TABLE KullaniciOnay (KulRef INT, FirmaRef INT, OnayAlanRef INT, OnayIslemRef INT, OnayLimit DOUBLE DEFAULT 0, OnaySeviyeRef INT);
CREATE TABLE OnayKural (FirmaRef INT, OnayAlanRef INT, OnayIslemRef INT, OnayLimit DOUBLE DEFAULT 0, OnaySeviyeRef INT);
CREATE TABLE OnayHareket (FirmaRef INT, OnayAlanRef INT, OnayIslemRef INT, KayitRef INT, Tip INT, Tarih DATETIME, Kapali BIT DEFAULT 0,
 OnayLimit DOUBLE DEFAULT 0, OnaySvyIst INT DEFAULT 0, OnaySvySon INT DEFAULT 0, Onay INT DEFAULT 0, SistemTarihi DATETIME, KulRef INT);

-- suppliers
CREATE TABLE SaticiGrup (SaticiGrupRef INT PRIMARY KEY, SaticiGrupAd TEXT COLLATE NOCASE, Silindi INT DEFAULT 0);
INSERT INTO SaticiGrup VALUES (0, '', 0);

CREATE TABLE Satici (SaticiRef INT, SaticiCode TEXT COLLATE NOCASE, Unvan TEXT COLLATE NOCASE, TCKimlikNo TEXT COLLATE NOCASE,
 VergiNo TEXT COLLATE NOCASE, VergiDairesi TEXT COLLATE NOCASE, OdemeTipi TEXT COLLATE NOCASE, Tel TEXT COLLATE NOCASE, Fax TEXT COLLATE NOCASE,
 EmailAdres TEXT COLLATE NOCASE, WebAdres TEXT COLLATE NOCASE, Sehir INT DEFAULT 0, Adres TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE,
 SaticiGrupRef INT DEFAULT 0, Referans TEXT COLLATE NOCASE, SistemTarihi DATETIME, KulRef INT, Onay INT DEFAULT 0, Silindi INT DEFAULT 0);

CREATE TABLE SaticiHesap (SaticiHspRef INT, SaticiRef INT, BankaKod INT, SubeKod INT, HesapTip INT, HesapNo TEXT COLLATE NOCASE,
 IbanNo TEXT COLLATE NOCASE, Hesap TEXT COLLATE NOCASE, DovizRef INT, KulRef INT, Onay INT DEFAULT 0, Silindi INT DEFAULT 0, Aciklama TEXT COLLATE NOCASE);

-- payments
CREATE TABLE Odeme (OdemeRef INT, OdemeTarih DATETIME, FirmaRef INT, SubeKod INT, DovizRef INT, HesapTip INT, Hesap TEXT COLLATE NOCASE,
 KulRef INT, DosyaAd TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE, SistemTarihi DATETIME, Onay INT DEFAULT 0, Silindi INT DEFAULT 0,
 Adet INT DEFAULT 0, Tutar NUMERIC DEFAULT 0);

CREATE TABLE OdemeDetay (OdemeDetayRef INT, OdemeRef INT, SaticiRef INT, BankaKod INT, SubeKod INT, HesapTip INT, HesapNo TEXT COLLATE NOCASE,
 IbanNo TEXT COLLATE NOCASE, Hesap TEXT COLLATE NOCASE, DovizRef INT, Tutar NUMERIC DEFAULT 0, OdemeTipi TEXT COLLATE NOCASE, RefBilgi TEXT COLLATE NOCASE,
 SatirAciklama TEXT COLLATE NOCASE, Onay INT DEFAULT 0, Silindi INT DEFAULT 0, Akibet TEXT COLLATE NOCASE DEFAULT '0');

CREATE TABLE OdemeRpt (OdemeRef INT);

CREATE TABLE rpt_OdemeDetay_Cari (OdemeDetayRef INT PRIMARY KEY, OdemeRef INT, SaticiRef INT, BankaKod INT, SubeKod INT, HesapTip INT,
 HesapNo TEXT COLLATE NOCASE, DovizRef INT, Hesap TEXT COLLATE NOCASE, IbanNo TEXT COLLATE NOCASE, Tutar NUMERIC, RefBilgi TEXT COLLATE NOCASE,
 SatirAciklama TEXT COLLATE NOCASE, Onay INT, Silindi INT, Akibet TEXT COLLATE NOCASE, OdemeTarih DATETIME, OdemeAdet INT, OdemeTutar NUMERIC,
 SaticiCode TEXT COLLATE NOCASE, Unvan TEXT COLLATE NOCASE, BankaAd TEXT COLLATE NOCASE, SubeAd TEXT COLLATE NOCASE, SehirAd TEXT COLLATE NOCASE,
 TCKimlikNo TEXT COLLATE NOCASE, VergiNo TEXT COLLATE NOCASE, VergiDairesi TEXT COLLATE NOCASE, DovizAd TEXT COLLATE NOCASE, DtyAdet INT,
 DtyTutar NUMERIC, DtyAdetAd TEXT COLLATE NOCASE, DtyTutarAd TEXT COLLATE NOCASE);

-- logs (cls_Log: UKod, then the logged table's columns in order, then LogIslemRef, LogTarih, LogKulRef)
CREATE TABLE Firma_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, FirmaRef INT, FirmaAd TEXT COLLATE NOCASE, SubeKod INT, HesapTip INT, HesapNo INT,
 Hesap TEXT COLLATE NOCASE, IbanNo TEXT COLLATE NOCASE, DovizRef INT, URF INT, VergiNo TEXT COLLATE NOCASE, VergiDairesi TEXT COLLATE NOCASE,
 TalimatAd TEXT COLLATE NOCASE, OnaySeviyeRef INT, Silindi INT, Aciklama TEXT COLLATE NOCASE, KulRef INT, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE Kullanicilar_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, KulRef INT, KulAd TEXT COLLATE NOCASE, Sifre TEXT, AdSoyad TEXT COLLATE NOCASE,
 Silindi INT, KulGrup INT, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE SaticiGrup_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, SaticiGrupRef INT, SaticiGrupAd TEXT COLLATE NOCASE, Silindi INT,
 LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE Satici_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, SaticiRef INT, SaticiCode TEXT COLLATE NOCASE, Unvan TEXT COLLATE NOCASE,
 TCKimlikNo TEXT COLLATE NOCASE, VergiNo TEXT COLLATE NOCASE, VergiDairesi TEXT COLLATE NOCASE, OdemeTipi TEXT COLLATE NOCASE, Tel TEXT COLLATE NOCASE,
 Fax TEXT COLLATE NOCASE, EmailAdres TEXT COLLATE NOCASE, WebAdres TEXT COLLATE NOCASE, Sehir INT, Adres TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE,
 SaticiGrupRef INT, Referans TEXT COLLATE NOCASE, SistemTarihi DATETIME, KulRef INT, Onay INT, Silindi INT, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE SaticiHesap_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, SaticiHspRef INT, SaticiRef INT, BankaKod INT, SubeKod INT, HesapTip INT,
 HesapNo TEXT COLLATE NOCASE, IbanNo TEXT COLLATE NOCASE, Hesap TEXT COLLATE NOCASE, DovizRef INT, KulRef INT, Onay INT, Silindi INT,
 Aciklama TEXT COLLATE NOCASE, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE Odeme_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, OdemeRef INT, OdemeTarih DATETIME, FirmaRef INT, SubeKod INT, DovizRef INT, HesapTip INT,
 Hesap TEXT COLLATE NOCASE, KulRef INT, DosyaAd TEXT COLLATE NOCASE, Aciklama TEXT COLLATE NOCASE, SistemTarihi DATETIME, Onay INT, Silindi INT,
 Adet INT, Tutar NUMERIC, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);
CREATE TABLE OdemeDetay_Log (UKod INTEGER PRIMARY KEY AUTOINCREMENT, OdemeDetayRef INT, OdemeRef INT, SaticiRef INT, BankaKod INT, SubeKod INT,
 HesapTip INT, HesapNo TEXT COLLATE NOCASE, IbanNo TEXT COLLATE NOCASE, Hesap TEXT COLLATE NOCASE, DovizRef INT, Tutar NUMERIC, OdemeTipi TEXT COLLATE NOCASE,
 RefBilgi TEXT COLLATE NOCASE, SatirAciklama TEXT COLLATE NOCASE, Onay INT, Silindi INT, Akibet TEXT COLLATE NOCASE, LogIslemRef INT, LogTarih DATETIME, LogKulRef INT);

-- bank result files (frmOdemeAkibet): layout TOA, one row per field of the B / D / T lines
CREATE TABLE DosyaDesen (DosyaTip TEXT COLLATE NOCASE, AlanTipi TEXT COLLATE NOCASE, AlanAdi TEXT COLLATE NOCASE, Baslangic INT, Uzunluk INT, DegTipi TEXT COLLATE NOCASE);
INSERT INTO DosyaDesen VALUES
 ('TOA', 'B', 'B_KayitTipi', 1, 1, 'Text'), ('TOA', 'B', 'B_URF', 2, 7, 'Number'), ('TOA', 'B', 'B_DosyaTarih', 17, 8, 'Text'),
 ('TOA', 'D', 'D_KayitTipi', 1, 1, 'Text'), ('TOA', 'D', 'D_BankaKodu', 2, 4, 'Text'), ('TOA', 'D', 'D_SubeKodu', 6, 5, 'Text'),
 ('TOA', 'D', 'D_HesapNo', 11, 7, 'Text'), ('TOA', 'D', 'D_TCKimlikNo', 41, 11, 'Text'), ('TOA', 'D', 'D_KarsiBankaKodu', 52, 4, 'Text'),
 ('TOA', 'D', 'D_KarsiSubeKodu', 56, 5, 'Text'), ('TOA', 'D', 'D_KarsiHesapNo', 61, 18, 'Text'), ('TOA', 'D', 'D_SaticiNo', 79, 10, 'Text'),
 ('TOA', 'D', 'D_AliciAdi', 89, 40, 'Text'), ('TOA', 'D', 'D_BabaAdi', 204, 15, 'Number'), ('TOA', 'D', 'D_Aciklama', 219, 100, 'Text'),
 ('TOA', 'D', 'D_RefBilgi', 319, 16, 'Text'), ('TOA', 'D', 'D_Tutar', 375, 18, 'Number'), ('TOA', 'D', 'D_ParaKodu', 393, 5, 'Text'),
 ('TOA', 'D', 'D_IslemTarihi', 398, 8, 'Text'), ('TOA', 'D', 'D_OdemeTipi', 406, 2, 'Text'), ('TOA', 'D', 'D_DurumKodu', 408, 2, 'Text'),
 ('TOA', 'T', 'T_KayitTipi', 1, 1, 'Text'), ('TOA', 'T', 'T_ToplamKayit', 2, 5, 'Number');

CREATE TABLE ODEME_AKIBET (UKod INTEGER PRIMARY KEY AUTOINCREMENT, B_KayitTipi TEXT COLLATE NOCASE, B_URF DOUBLE, B_DosyaTarih TEXT COLLATE NOCASE,
 D_KayitTipi TEXT COLLATE NOCASE, D_BankaKodu TEXT COLLATE NOCASE, D_SubeKodu TEXT COLLATE NOCASE, D_HesapNo TEXT COLLATE NOCASE,
 D_TCKimlikNo TEXT COLLATE NOCASE, D_KarsiBankaKodu TEXT COLLATE NOCASE, D_KarsiSubeKodu TEXT COLLATE NOCASE, D_KarsiHesapNo TEXT COLLATE NOCASE,
 D_SaticiNo TEXT COLLATE NOCASE, D_AliciAdi TEXT COLLATE NOCASE, D_BabaAdi INT, D_Aciklama TEXT COLLATE NOCASE, D_RefBilgi TEXT COLLATE NOCASE,
 D_Tutar NUMERIC, D_ParaKodu TEXT COLLATE NOCASE, D_IslemTarihi TEXT COLLATE NOCASE, D_OdemeTipi TEXT COLLATE NOCASE, D_DurumKodu TEXT COLLATE NOCASE,
 T_KayitTipi TEXT COLLATE NOCASE, T_ToplamKayit INT);

-- import templates (SablonYeri 0 payment / 1 supplier; SablonTip 0 delimited / 1 fixed)
CREATE TABLE SablonYeri (SablonYeriRef INT PRIMARY KEY, SablonYeriAd TEXT COLLATE NOCASE);
INSERT INTO SablonYeri VALUES (0, 'Ödeme'), (1, 'Satıcı');
CREATE TABLE SablonTip (SablonTipRef INT PRIMARY KEY, SablonTipAd TEXT COLLATE NOCASE);
INSERT INTO SablonTip VALUES (0, 'Ayraçlı'), (1, 'Sabit Uzunluklu');
CREATE TABLE Sablon (SablonRef INT PRIMARY KEY, SablonAdi TEXT COLLATE NOCASE, SablonYeri INT, SablonTip INT, Ayirac TEXT);
CREATE TABLE SablonDetay (SablonRef INT, KolonAdi TEXT COLLATE NOCASE, SiraNo INT, Baslangic INT DEFAULT 0, Uzunluk INT DEFAULT 0);
CREATE TABLE SablonTemp (SablonYeri INT, SiraNo INT, KolonAdi TEXT COLLATE NOCASE, KolonAciklama TEXT COLLATE NOCASE, VeriTipi TEXT COLLATE NOCASE,
 Genislik INT, Uzunluk INT, Zorunlu_Sistem INT DEFAULT 0);
INSERT INTO SablonTemp VALUES
 (0, 1, 'SaticiCode', 'Satıcı Kodu', 'System.String', 80, 35, 1), (0, 2, 'Unvan', 'Ünvan', 'System.String', 150, 100, 1),
 (0, 3, 'TCKimlikNo', 'TC Kimlik No', 'System.String', 80, 11, 0), (0, 4, 'VergiNo', 'Vergi No', 'System.String', 80, 10, 0),
 (0, 5, 'BankaKod', 'Banka Kodu', 'System.Int32', 60, 4, 1), (0, 6, 'BankaAd', 'Banka Adı', 'System.String', 120, 50, 1),
 (0, 7, 'SubeKod', 'Şube Kodu', 'System.Int32', 60, 5, 1), (0, 8, 'SubeAd', 'Şube Adı', 'System.String', 120, 50, 1),
 (0, 9, 'Hesap', 'Hesap / IBAN', 'System.String', 180, 26, 1), (0, 10, 'DovizRef', 'Para Kodu', 'System.String', 50, 5, 1),
 (0, 11, 'Tutar', 'Tutar', 'System.Double', 90, 18, 1), (0, 12, 'OdemeTarih', 'Ödeme Tarihi', 'System.DateTime', 80, 10, 1),
 (0, 13, 'SatirAciklama', 'Satır Açıklama', 'System.String', 150, 100, 0),
 (1, 1, 'SaticiCode', 'Satıcı Kodu', 'System.String', 80, 35, 1), (1, 2, 'Unvan', 'Ünvan', 'System.String', 150, 100, 1),
 (1, 3, 'TCKimlikNo', 'TC Kimlik No', 'System.String', 80, 11, 0), (1, 4, 'VergiNo', 'Vergi No', 'System.String', 80, 10, 0),
 (1, 5, 'VergiDairesi', 'Vergi Dairesi', 'System.String', 100, 50, 0), (1, 6, 'Telefon', 'Telefon', 'System.String', 80, 20, 0),
 (1, 7, 'Faks', 'Faks', 'System.String', 80, 20, 0), (1, 8, 'Email', 'E-posta', 'System.String', 120, 50, 0),
 (1, 9, 'WebAdres', 'Web Adresi', 'System.String', 120, 50, 0), (1, 10, 'Sehir', 'Şehir Kodu', 'System.Int32', 50, 3, 0),
 (1, 11, 'Adres', 'Adres', 'System.String', 150, 255, 0), (1, 12, 'Aciklama', 'Açıklama', 'System.String', 150, 255, 0),
 (1, 13, 'SaticiGrupAd', 'Satıcı Grubu', 'System.String', 100, 50, 0), (1, 14, 'Referans', 'Referans', 'System.String', 80, 50, 0),
 (1, 15, 'BankaKod', 'Banka Kodu', 'System.Int32', 60, 4, 1), (1, 16, 'BankaAd', 'Banka Adı', 'System.String', 120, 50, 1),
 (1, 17, 'SubeKod', 'Şube Kodu', 'System.Int32', 60, 5, 1), (1, 18, 'SubeAd', 'Şube Adı', 'System.String', 120, 50, 1),
 (1, 19, 'Hesap', 'Hesap / IBAN', 'System.String', 180, 26, 1), (1, 20, 'DovizRef', 'Para Kodu', 'System.String', 50, 5, 1);

-- export templates (frmSablonExp)
CREATE TABLE SablonExpKolonYeri (KolonYeriRef INT PRIMARY KEY, KolonYeriAd TEXT COLLATE NOCASE);
INSERT INTO SablonExpKolonYeri VALUES (0, 'Ödeme'), (1, 'Ödeme Detay');
CREATE TABLE SablonExp (SablonRef INT PRIMARY KEY, SablonAdi TEXT COLLATE NOCASE, SablonYeri INT, SablonTip INT, Ayirac TEXT);
CREATE TABLE SablonExpTemp (SablonYeri INT, SiraNo INT, KolonAdi TEXT COLLATE NOCASE, KolonAciklama TEXT COLLATE NOCASE, KolonYeriRef INT,
 KolonOzel INT DEFAULT 0, VeriTipi TEXT COLLATE NOCASE, Uzunluk INT);
INSERT INTO SablonExpTemp VALUES
 (0, 1, 'OdemeRef', 'Ödeme No', 0, 0, 'System.Int32', 7), (0, 2, 'OdemeTarih', 'Ödeme Tarihi', 0, 0, 'System.DateTime', 10),
 (0, 3, 'SubeKodOdm', 'Şube Kodu', 0, 0, 'System.Int32', 5), (0, 4, 'HesapOdm', 'Hesap', 0, 0, 'System.String', 26),
 (0, 5, 'DovizAdOdm', 'Para Kodu', 0, 0, 'System.String', 5), (0, 6, 'Aciklama', 'Açıklama', 0, 0, 'System.String', 100),
 (0, 7, 'OdemeDetayRef', 'Satır No', 1, 0, 'System.Int32', 7), (0, 8, 'SaticiCode', 'Satıcı Kodu', 1, 0, 'System.String', 35),
 (0, 9, 'Unvan', 'Ünvan', 1, 0, 'System.String', 100), (0, 10, 'BankaKodDty', 'Banka Kodu', 1, 0, 'System.Int32', 4),
 (0, 11, 'SubeKodDty', 'Şube Kodu', 1, 0, 'System.Int32', 5), (0, 12, 'HesapDty', 'Hesap / IBAN', 1, 0, 'System.String', 26),
 (0, 13, 'TutarDty', 'Tutar', 1, 0, 'System.Double', 18), (0, 14, 'RefBilgi', 'Referans Bilgi', 1, 0, 'System.String', 50),
 (0, 15, 'SatirAciklama', 'Satır Açıklama', 1, 0, 'System.String', 60);
CREATE TABLE SablonExpDetay (SablonExpRef INT, KolonAdi TEXT COLLATE NOCASE, KolonAciklama TEXT COLLATE NOCASE, KolonYeriRef INT, KolonOzel INT DEFAULT 0,
 Baslangic INT DEFAULT 0, Uzunluk INT DEFAULT 0, SiraNo INT DEFAULT 0, VeriTipi TEXT COLLATE NOCASE, FormatTipi TEXT COLLATE NOCASE,
 Bosluk TEXT COLLATE NOCASE, BoslukYeri INT DEFAULT 0, NVAyirac TEXT);

-- saved queries: active records (approved, or deleted but the delete was rejected) and active-or-pending records
CREATE VIEW SaticiAktif AS SELECT * FROM Satici WHERE (Silindi = 0 AND Onay IN (0, 3)) OR (Silindi = 1 AND Onay = 2);
CREATE VIEW SaticiAktif_Bekleyenli AS SELECT * FROM Satici WHERE (Silindi = 0 AND Onay <> 2) OR (Silindi = 1 AND Onay IN (1, 2));
CREATE VIEW SaticiHesapAktif AS SELECT * FROM SaticiHesap WHERE (Silindi = 0 AND Onay IN (0, 3)) OR (Silindi = 1 AND Onay = 2);
CREATE VIEW SaticiHesapAktif_Bekleyenli AS SELECT * FROM SaticiHesap WHERE (Silindi = 0 AND Onay <> 2) OR (Silindi = 1 AND Onay IN (1, 2));
CREATE VIEW SaticiHesapAktifAdet AS SELECT SaticiRef, COUNT(*) AS Adet FROM SaticiHesapAktif GROUP BY SaticiRef;
CREATE VIEW SaticiHesapAktif_WelvetoAdet AS SELECT SaticiRef, DovizRef, COUNT(*) AS Adet FROM SaticiHesapAktif WHERE BankaKod = 46 GROUP BY SaticiRef, DovizRef;
CREATE VIEW OdemeDetayAktifBekleyenli AS
 SELECT D.*, O.FirmaRef, O.OdemeTarih FROM OdemeDetay AS D INNER JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef
 WHERE ((D.Silindi = 0 AND D.Onay <> 2) OR (D.Silindi = 1 AND D.Onay IN (1, 2))) AND ((O.Silindi = 0 AND O.Onay <> 2) OR (O.Silindi = 1 AND O.Onay IN (1, 2)));
CREATE VIEW Satici_SilinenBnkSb_Kontrol AS
 SELECT S.SaticiRef, S.SaticiCode, S.Unvan, SH.SaticiHspRef, SH.BankaKod, SH.SubeKod, SH.HesapTip, SH.Hesap
 FROM ((SaticiAktif_Bekleyenli AS S INNER JOIN SaticiHesapAktif_Bekleyenli AS SH ON S.SaticiRef = SH.SaticiRef)
 LEFT JOIN Bankalar AS B ON SH.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON SH.BankaKod = SB.BankaKod AND SH.SubeKod = SB.SubeKod
 WHERE B.BankaKod IS NULL OR B.Silindi = 1 OR SB.SubeKod IS NULL OR SB.Silindi = 1;
CREATE VIEW Odeme_SilinenBnkSb_Kontrol AS
 SELECT D.FirmaRef, D.OdemeRef, D.OdemeTarih, D.OdemeDetayRef, S.SaticiCode, S.Unvan, D.BankaKod, D.SubeKod, D.HesapTip, D.Hesap, D.Tutar
 FROM ((OdemeDetayAktifBekleyenli AS D LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef)
 LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod
 WHERE B.BankaKod IS NULL OR B.Silindi = 1 OR SB.SubeKod IS NULL OR SB.Silindi = 1;

-- saved queries: lists and sources of the screens
CREATE VIEW FirmaSorgu AS
 SELECT F.*, DT.DovizAd, SW.SubeAd FROM (Firma AS F LEFT JOIN DovizTurleri AS DT ON F.DovizRef = DT.DovizRef) LEFT JOIN Subeler_Welveto AS SW ON F.SubeKod = SW.SubeKod;
CREATE VIEW FirmaParametreSorgu AS
 SELECT F.FirmaRef, P.ParametreRef, IFNULL(FP.Deger, P.Ondeger) AS Deger, P.ParametreAd
 FROM (Firma AS F INNER JOIN Parametre AS P ON P.Grup = 'Firma') LEFT JOIN FirmaParametre AS FP ON FP.FirmaRef = F.FirmaRef AND FP.ParametreRef = P.ParametreRef;
CREATE VIEW SaticiSorgu AS
 SELECT S.SaticiRef, S.SaticiCode, S.Unvan, SG.SaticiGrupAd, B.BankaAd, SB.SubeAd, SH.Hesap, DT.DovizAd, SE.SehirAd, SD.SilindiAd AS SilindiAd2,
  OD.OnayDurumAd, (SELECT MAX(H.OnaySvySon) FROM OnayHareket AS H WHERE H.OnayAlanRef = 1 AND H.KayitRef = S.SaticiRef AND H.Tip = 0 AND H.Kapali = 0) AS OnaySvySonHrk,
  S.Onay, S.Silindi, S.SaticiGrupRef, S.OdemeTipi, S.Sehir, S.TCKimlikNo, S.VergiNo, S.VergiDairesi
 FROM (((((((Satici AS S LEFT JOIN SaticiGrup AS SG ON S.SaticiGrupRef = SG.SaticiGrupRef)
  LEFT JOIN SaticiHesapAktif AS SH ON S.SaticiRef = SH.SaticiRef) LEFT JOIN Bankalar AS B ON SH.BankaKod = B.BankaKod)
  LEFT JOIN Subeler AS SB ON SH.BankaKod = SB.BankaKod AND SH.SubeKod = SB.SubeKod) LEFT JOIN DovizTurleri AS DT ON SH.DovizRef = DT.DovizRef)
  LEFT JOIN Sehirler AS SE ON S.Sehir = SE.SehirKod) LEFT JOIN SilindiDurumlari AS SD ON S.Silindi = SD.SilindiRef)
  LEFT JOIN OnayDurumlari AS OD ON S.Onay = OD.OnayDurumRef;
CREATE VIEW OdemeSorgu AS
 SELECT O.OdemeRef, O.OdemeTarih, O.Adet, O.Tutar, SD.SilindiAd AS SilindiAd2, OD.OnayDurumAd,
  (SELECT MAX(H.OnaySvySon) FROM OnayHareket AS H WHERE H.OnayAlanRef = 2 AND H.KayitRef = O.OdemeRef AND H.Tip = 0 AND H.Kapali = 0) AS OnaySvySonHrk,
  O.Aciklama, O.DosyaAd, O.FirmaRef, O.SubeKod, O.DovizRef, O.HesapTip, O.Hesap, O.KulRef, O.SistemTarihi, O.Onay, O.Silindi
 FROM (Odeme AS O LEFT JOIN SilindiDurumlari AS SD ON O.Silindi = SD.SilindiRef) LEFT JOIN OnayDurumlari AS OD ON O.Onay = OD.OnayDurumRef;
CREATE VIEW OdemeDetayGirisSource AS
 SELECT D.OdemeDetayRef, D.OdemeRef, D.SaticiRef, S.SaticiCode, S.Unvan, D.Tutar, D.OdemeTipi, OT.OdemeTipAd, D.BankaKod, B.BankaAd, D.SubeKod, SB.SubeAd,
  D.HesapTip, D.DovizRef, DT.DovizAd, D.Hesap, D.HesapNo, D.IbanNo, D.Silindi, SD.SilindiAd AS SilindiAd2, D.Onay, OD.OnayDurumAd,
  (SELECT MAX(H.OnaySvySon) FROM OnayHareket AS H WHERE H.OnayAlanRef = 3 AND H.KayitRef = D.OdemeDetayRef AND H.Tip = 0 AND H.Kapali = 0) AS OnaySvySonHrk,
  D.SatirAciklama, D.RefBilgi, D.Akibet, A.AkibetAd
 FROM (((((((OdemeDetay AS D LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef) LEFT JOIN OdemeTipleri AS OT ON D.OdemeTipi = OT.OdemeTipi)
  LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod)
  LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef) LEFT JOIN SilindiDurumlari AS SD ON D.Silindi = SD.SilindiRef)
  LEFT JOIN OnayDurumlari AS OD ON D.Onay = OD.OnayDurumRef) LEFT JOIN Akibet AS A ON D.Akibet = A.AkibetRef;
CREATE VIEW OdemeDetayGirisSource_Dosya AS
 SELECT D.OdemeDetayRef, D.OdemeRef, D.SaticiRef, D.BankaKod, D.SubeKod, D.HesapTip, D.HesapNo, D.IbanNo, D.Hesap, D.DovizRef, D.Tutar, D.OdemeTipi,
  D.RefBilgi, D.SatirAciklama, D.Onay, D.Silindi, D.Akibet, S.SaticiCode, S.Unvan, S.TCKimlikNo, S.VergiNo, S.VergiDairesi, S.Tel, S.EmailAdres
 FROM OdemeDetay AS D LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef
 WHERE (D.Silindi = 0 AND D.Onay IN (0, 3)) OR (D.Silindi = 1 AND D.Onay = 2);
CREATE VIEW OdemeDetaySorgu AS
 SELECT O.FirmaRef, D.OdemeRef, D.OdemeDetayRef, O.OdemeTarih, S.SaticiCode, S.Unvan, D.Tutar, B.BankaAd, SB.SubeAd, D.Hesap, DT.DovizAd,
  SDD.SilindiAd AS SilindiAd2Dty, ODD.OnayDurumAd, D.Onay AS OnayDty, SDO.SilindiAd AS SilindiAd2Odm, ODO.OnayDurumAd AS OnayDurumAd_Odm, A.AkibetAd,
  D.Silindi AS SilindiDty,
  (SELECT MAX(H.Onay) FROM OnayHareket AS H WHERE H.OnayAlanRef = 3 AND H.KayitRef = D.OdemeDetayRef AND H.Tip = 0 AND H.Kapali = 0) AS OnayHrk,
  (SELECT MAX(H.OnaySvySon) FROM OnayHareket AS H WHERE H.OnayAlanRef = 3 AND H.KayitRef = D.OdemeDetayRef AND H.Tip = 0 AND H.Kapali = 0) AS OnaySvySonHrk,
  O.Silindi AS SilindiOdm, O.Onay AS OnayOdm, D.Onay, D.Silindi, D.SaticiRef
 FROM (((((((((OdemeDetay AS D INNER JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef) LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef)
  LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod)
  LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef) LEFT JOIN SilindiDurumlari AS SDD ON D.Silindi = SDD.SilindiRef)
  LEFT JOIN OnayDurumlari AS ODD ON D.Onay = ODD.OnayDurumRef) LEFT JOIN SilindiDurumlari AS SDO ON O.Silindi = SDO.SilindiRef)
  LEFT JOIN OnayDurumlari AS ODO ON O.Onay = ODO.OnayDurumRef) LEFT JOIN Akibet AS A ON D.Akibet = A.AkibetRef;
CREATE VIEW OdemeDetayExportSource AS
 SELECT O.FirmaRef, O.OdemeRef, D.OdemeDetayRef, O.OdemeTarih, O.SubeKod AS SubeKodOdm, SW.SubeAd AS SubeAdOdm, O.Hesap AS HesapOdm, DO.DovizAd AS DovizAdOdm,
  D.SaticiRef, S.SaticiCode, S.Unvan, D.BankaKod AS BankaKodDty, B.BankaAd AS BankaAdDty, D.SubeKod AS SubeKodDty, SB.SubeAd AS SubeAdDty,
  D.Hesap AS HesapDty, DD.DovizAd AS DovizAdDty, D.Tutar AS TutarDty, D.RefBilgi, D.SatirAciklama, D.Onay AS OnayDty, D.Silindi AS SilindiDty,
  O.Onay AS OnayOdm, O.Silindi AS SilindiOdm, O.Aciklama, O.DosyaAd, O.SistemTarihi, D.Akibet, S.Referans
 FROM (((((((OdemeDetay AS D INNER JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef) LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef)
  LEFT JOIN Subeler_Welveto AS SW ON O.SubeKod = SW.SubeKod) LEFT JOIN DovizTurleri AS DO ON O.DovizRef = DO.DovizRef)
  LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod)
  LEFT JOIN DovizTurleri AS DD ON D.DovizRef = DD.DovizRef)
 WHERE (D.Silindi = 0 AND D.Onay IN (0, 3)) OR (D.Silindi = 1 AND D.Onay = 2);
CREATE VIEW OdemeDetayExportXmlSource AS SELECT * FROM OdemeDetayExportSource;
CREATE VIEW OdemeTalimatSource AS
 SELECT O.OdemeRef, O.OdemeTarih, O.FirmaRef, O.SubeKod, SW.SubeAd, SE.SehirAd, O.HesapTip, O.Hesap, O.DovizRef, DT.DovizAd, O.Adet, O.Tutar, O.Aciklama
 FROM ((Odeme AS O LEFT JOIN Subeler_Welveto AS SW ON O.SubeKod = SW.SubeKod) LEFT JOIN Sehirler AS SE ON SW.SehirKod = SE.SehirKod)
  LEFT JOIN DovizTurleri AS DT ON O.DovizRef = DT.DovizRef;
CREATE VIEW rpt_OdemeDetay AS
 SELECT D.OdemeDetayRef, D.OdemeRef, D.HesapTip, S.SaticiCode, S.Unvan, S.TCKimlikNo, S.VergiNo, D.BankaKod, B.BankaAd, D.SubeKod, SB.SubeAd,
  D.Hesap, D.Tutar, DT.DovizAd, D.SatirAciklama, D.RefBilgi
 FROM ((((OdemeDetayGirisSource_Dosya AS D INNER JOIN OdemeRpt AS R ON D.OdemeRef = R.OdemeRef) LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef)
  LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod) LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod)
  LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef;
CREATE VIEW rpt_TalimatImza AS SELECT TlmImzaRef, TlmImzaKisaAd, Aciklama, SiraNo FROM TalimatImza WHERE SiraNo > 0;
CREATE VIEW rpt_OdemeDetay_Cari_Satir AS
 SELECT D.OdemeDetayRef, D.OdemeRef, D.SaticiRef, D.BankaKod, D.SubeKod, D.HesapTip, D.HesapNo, D.DovizRef, D.Hesap, D.IbanNo, D.Tutar, D.RefBilgi,
  D.SatirAciklama, D.Onay, D.Silindi, D.Akibet, O.OdemeTarih, O.Adet AS OdemeAdet, O.Tutar AS OdemeTutar, S.SaticiCode, S.Unvan, B.BankaAd, SB.SubeAd,
  SE.SehirAd, S.TCKimlikNo, S.VergiNo, S.VergiDairesi, DT.DovizAd
 FROM ((((((OdemeDetayGirisSource_Dosya AS D INNER JOIN OdemeRpt AS R ON D.OdemeRef = R.OdemeRef) INNER JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef)
  LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef) LEFT JOIN Bankalar AS B ON D.BankaKod = B.BankaKod)
  LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod) LEFT JOIN Sehirler AS SE ON S.Sehir = SE.SehirKod)
  LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef;
CREATE VIEW rpt_OdemeDetay_Cari_Islem_MT AS SELECT M.*, 1 AS DtyAdet, M.Tutar AS DtyTutar FROM rpt_OdemeDetay_Cari_Satir AS M;
CREATE VIEW rpt_OdemeDetay_Cari_MT AS
 SELECT M.*, (SELECT COUNT(*) FROM rpt_OdemeDetay_Cari_Satir AS X WHERE X.OdemeRef = M.OdemeRef AND X.SaticiRef = M.SaticiRef) AS DtyAdet,
  (SELECT SUM(X.Tutar) FROM rpt_OdemeDetay_Cari_Satir AS X WHERE X.OdemeRef = M.OdemeRef AND X.SaticiRef = M.SaticiRef) AS DtyTutar
 FROM rpt_OdemeDetay_Cari_Satir AS M;
CREATE VIEW rpt_OdemeDetay_Cari_Hesap_MT AS
 SELECT M.*, (SELECT COUNT(*) FROM rpt_OdemeDetay_Cari_Satir AS X WHERE X.OdemeRef = M.OdemeRef AND X.SaticiRef = M.SaticiRef AND X.Hesap = M.Hesap) AS DtyAdet,
  (SELECT SUM(X.Tutar) FROM rpt_OdemeDetay_Cari_Satir AS X WHERE X.OdemeRef = M.OdemeRef AND X.SaticiRef = M.SaticiRef AND X.Hesap = M.Hesap) AS DtyTutar
 FROM rpt_OdemeDetay_Cari_Satir AS M;
CREATE VIEW ODEME_AKIBET_Source AS
 SELECT D.OdemeRef, D.OdemeDetayRef, K.AkibetAd, A.D_SaticiNo, A.D_AliciAdi, A.D_KarsiBankaKodu, B.BankaAd, A.D_KarsiSubeKodu, SB.SubeAd,
  A.D_KarsiHesapNo, A.D_Tutar, A.D_ParaKodu, A.D_DurumKodu, A.D_IslemTarihi, A.B_URF, A.B_DosyaTarih
 FROM (((ODEME_AKIBET AS A LEFT JOIN Akibet AS K ON A.D_DurumKodu = K.AkibetRef) LEFT JOIN OdemeDetay AS D ON A.D_BabaAdi = D.OdemeDetayRef)
  LEFT JOIN Bankalar AS B ON CAST(A.D_KarsiBankaKodu AS INTEGER) = B.BankaKod)
  LEFT JOIN Subeler AS SB ON CAST(A.D_KarsiBankaKodu AS INTEGER) = SB.BankaKod AND CAST(A.D_KarsiSubeKodu AS INTEGER) = SB.SubeKod
 ORDER BY A.UKod;

-- saved queries: rights
CREATE VIEW KullaniciYetkiSorgu AS
 SELECT K.KulRef, F.FirmaRef, M.YetkiAlanRef, YA.YetkiAlanAd, M.YetkiIslemRef, YI.YetkiIslemAd,
  CASE WHEN EXISTS (SELECT 1 FROM KullaniciYetki AS KY WHERE KY.KulRef = K.KulRef AND KY.FirmaRef = F.FirmaRef AND KY.YetkiAlanRef = M.YetkiAlanRef
   AND KY.YetkiIslemRef = M.YetkiIslemRef) THEN 1 ELSE 0 END AS Varmi
 FROM (((Kullanicilar AS K INNER JOIN Firma AS F ON K.KulRef > 0 AND F.FirmaRef > 0) INNER JOIN YetkiMatrix AS M ON 1 = 1)
  INNER JOIN YetkiAlanlari AS YA ON M.YetkiAlanRef = YA.YetkiAlanRef) INNER JOIN YetkiIslemleri AS YI ON M.YetkiIslemRef = YI.YetkiIslemRef;
CREATE VIEW YetkiMatrixFirma AS
 SELECT 0 AS KulRef, F.FirmaRef, M.YetkiAlanRef, YA.YetkiAlanAd, M.YetkiIslemRef, YI.YetkiIslemAd, 1 AS Varmi
 FROM ((Firma AS F INNER JOIN YetkiMatrix AS M ON F.FirmaRef > 0) INNER JOIN YetkiAlanlari AS YA ON M.YetkiAlanRef = YA.YetkiAlanRef)
  INNER JOIN YetkiIslemleri AS YI ON M.YetkiIslemRef = YI.YetkiIslemRef;
CREATE VIEW YetkiMatrixKul AS
 SELECT K.KulRef, 0 AS FirmaRef, M.YetkiAlanRef, YA.YetkiAlanAd, M.YetkiIslemRef, YI.YetkiIslemAd, 1 AS Varmi
 FROM ((Kullanicilar AS K INNER JOIN YetkiMatrix AS M ON K.KulRef > 0) INNER JOIN YetkiAlanlari AS YA ON M.YetkiAlanRef = YA.YetkiAlanRef)
  INNER JOIN YetkiIslemleri AS YI ON M.YetkiIslemRef = YI.YetkiIslemRef;

-- saved queries: approval rights, rules and movements (supplier areas use FirmaRef 0)
CREATE VIEW OnayMatrixSorgu AS
 SELECT F.FirmaRef, M.OnayAlanRef, A.OnayAlanAd, M.OnayIslemRef, I.OnayIslemAd,
  CASE WHEN EXISTS (SELECT 1 FROM OnayKural AS R WHERE R.FirmaRef = F.FirmaRef AND R.OnayAlanRef = M.OnayAlanRef AND R.OnayIslemRef = M.OnayIslemRef
   AND R.OnayLimit = 0) THEN 1 ELSE 0 END AS Varmi
 FROM ((OnayMatrix AS M INNER JOIN OnayAlanlari AS A ON M.OnayAlanRef = A.OnayAlanRef) INNER JOIN OnayIslemleri AS I ON M.OnayIslemRef = I.OnayIslemRef)
  INNER JOIN (SELECT FirmaRef FROM Firma WHERE FirmaRef > 0 UNION ALL SELECT 0) AS F ON (IFNULL(A.FirmaRefOzel, -1) = 0) = (F.FirmaRef = 0);
CREATE VIEW KulOnayMatrixSorgu AS
 SELECT K.KulRef, F.FirmaRef, M.OnayAlanRef, A.OnayAlanAd, M.OnayIslemRef, I.OnayIslemAd,
  CASE WHEN EXISTS (SELECT 1 FROM KullaniciOnay AS KO WHERE KO.KulRef = K.KulRef AND KO.FirmaRef = F.FirmaRef AND KO.OnayAlanRef = M.OnayAlanRef
   AND KO.OnayIslemRef = M.OnayIslemRef AND KO.OnayLimit = 0) THEN 1 ELSE 0 END AS Varmi
 FROM (((OnayMatrix AS M INNER JOIN OnayAlanlari AS A ON M.OnayAlanRef = A.OnayAlanRef) INNER JOIN OnayIslemleri AS I ON M.OnayIslemRef = I.OnayIslemRef)
  INNER JOIN (SELECT FirmaRef FROM Firma WHERE FirmaRef > 0 UNION ALL SELECT 0) AS F ON (IFNULL(A.FirmaRefOzel, -1) = 0) = (F.FirmaRef = 0))
  INNER JOIN Kullanicilar AS K ON K.KulRef > 0;
CREATE VIEW KulOnayYetkiSorguFull AS
 SELECT KO.KulRef, KO.FirmaRef, KO.OnayAlanRef, A.OnayAlanAd, KO.OnayIslemRef, I.OnayIslemAd, KO.OnayLimit, KO.OnaySeviyeRef,
  CASE WHEN KO.OnaySeviyeRef > 0 THEN KO.OnaySeviyeRef || ' Seviyeli Onay' ELSE '' END AS OnaySeviyeAd, 0 AS Isaretli
 FROM (KullaniciOnay AS KO LEFT JOIN OnayAlanlari AS A ON KO.OnayAlanRef = A.OnayAlanRef) LEFT JOIN OnayIslemleri AS I ON KO.OnayIslemRef = I.OnayIslemRef;
CREATE VIEW OnayKuralSorguFull AS
 SELECT R.FirmaRef, R.OnayAlanRef, A.OnayAlanAd, R.OnayIslemRef, I.OnayIslemAd, R.OnayLimit, R.OnaySeviyeRef,
  CASE WHEN R.OnaySeviyeRef > 0 THEN R.OnaySeviyeRef || ' Seviyeli Onay' ELSE '' END AS OnaySeviyeAd, 0 AS Isaretli
 FROM (OnayKural AS R LEFT JOIN OnayAlanlari AS A ON R.OnayAlanRef = A.OnayAlanRef) LEFT JOIN OnayIslemleri AS I ON R.OnayIslemRef = I.OnayIslemRef;
CREATE VIEW OnayHrkBekleyen AS
 SELECT H.FirmaRef, H.OnayAlanRef, H.OnayIslemRef, I.OnayIslemAd, H.KayitRef, KO.OnaySeviyeRef, KO.OnaySeviyeRef || '. Seviye Onay Bekleyenler' AS OnaySeviyeHrkAd,
  KO.KulRef, KU.KulAd, H.Tarih AS OnayIstekTarih, H.OnayLimit AS OnayLimitHrk, H.OnaySvyIst, H.OnaySvySon, 0 AS Isaretli
 FROM ((OnayHareket AS H INNER JOIN KullaniciOnay AS KO ON KO.OnayAlanRef = H.OnayAlanRef AND KO.OnayIslemRef = H.OnayIslemRef AND KO.FirmaRef = H.FirmaRef
  AND KO.OnaySeviyeRef = H.OnaySvySon + 1 AND (KO.OnayLimit = 0 OR KO.OnayLimit >= H.OnayLimit))
  LEFT JOIN OnayIslemleri AS I ON H.OnayIslemRef = I.OnayIslemRef) LEFT JOIN Kullanicilar AS KU ON H.KulRef = KU.KulRef
 WHERE H.Tip = 0 AND H.Kapali = 0;
CREATE VIEW OnayHrkSource_Satici AS
 SELECT B.*, S.SaticiCode, S.Unvan FROM OnayHrkBekleyen AS B LEFT JOIN Satici AS S ON B.KayitRef = S.SaticiRef
 WHERE B.OnayAlanRef = 1 ORDER BY B.OnaySeviyeRef, B.OnayIslemRef, B.OnayIstekTarih;
CREATE VIEW OnayHrkSource_SaticiHesap AS
 SELECT B.*, SH.SaticiRef, S.SaticiCode, S.Unvan, BA.BankaAd, SB.SubeAd, SH.Hesap, DT.DovizAd
 FROM (((((OnayHrkBekleyen AS B LEFT JOIN SaticiHesap AS SH ON B.KayitRef = SH.SaticiHspRef) LEFT JOIN Satici AS S ON SH.SaticiRef = S.SaticiRef)
  LEFT JOIN Bankalar AS BA ON SH.BankaKod = BA.BankaKod) LEFT JOIN Subeler AS SB ON SH.BankaKod = SB.BankaKod AND SH.SubeKod = SB.SubeKod)
  LEFT JOIN DovizTurleri AS DT ON SH.DovizRef = DT.DovizRef)
 WHERE B.OnayAlanRef = 4 ORDER BY B.OnaySeviyeRef, B.OnayIslemRef, B.OnayIstekTarih;
CREATE VIEW OnayHrkSource_Odeme AS
 SELECT B.*, O.OdemeTarih, O.Adet, O.Tutar, O.Aciklama FROM OnayHrkBekleyen AS B LEFT JOIN Odeme AS O ON B.KayitRef = O.OdemeRef
 WHERE B.OnayAlanRef = 2 ORDER BY B.OnaySeviyeRef, B.OnayIslemRef, B.OnayIstekTarih;
CREATE VIEW OnayHrkSource_OdemeDetay AS
 SELECT B.*, D.OdemeRef, O.OdemeTarih, S.SaticiCode, S.Unvan, D.Tutar, BA.BankaAd, SB.SubeAd, D.Hesap, DT.DovizAd
 FROM ((((((OnayHrkBekleyen AS B LEFT JOIN OdemeDetay AS D ON B.KayitRef = D.OdemeDetayRef) LEFT JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef)
  LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef) LEFT JOIN Bankalar AS BA ON D.BankaKod = BA.BankaKod)
  LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod) LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef)
 WHERE B.OnayAlanRef = 3 ORDER BY B.OnaySeviyeRef, B.OnayIslemRef, B.OnayIstekTarih;
CREATE VIEW OnayHrkTarihce AS
 SELECT H.FirmaRef, H.OnayAlanRef, H.OnayIslemRef, I.OnayIslemAd, H.KayitRef, H.Tip, CASE WHEN H.Tip = 0 THEN 'Onay İsteği' ELSE 'Onay Verme' END AS OnayHrkTipAd,
  H.Tarih, H.Tarih AS OnayIstekTarih, H.Tarih AS OnayIstekTarih2, H.OnaySvyIst, H.OnaySvySon,
  CASE WHEN H.OnaySvyIst > 0 THEN H.OnaySvyIst || ' Seviyeli Onay' ELSE '' END AS OnaySeviyeAd_Ist,
  CASE WHEN H.OnaySvySon > 0 THEN H.OnaySvySon || ' Seviyeli Onay' ELSE '' END AS OnaySeviyeAd_Son,
  H.Onay, OD.OnayDurumAd, H.Kapali, H.OnayLimit, KU.KulAd, H.SistemTarihi
 FROM ((OnayHareket AS H LEFT JOIN OnayIslemleri AS I ON H.OnayIslemRef = I.OnayIslemRef) LEFT JOIN OnayDurumlari AS OD ON H.Onay = OD.OnayDurumRef)
  LEFT JOIN Kullanicilar AS KU ON H.KulRef = KU.KulRef;
CREATE VIEW OnayHrkTarihceSource_Satici AS
 SELECT T.*, S.SaticiCode, S.Unvan, SG.SaticiGrupAd, SE.SehirAd, S.VergiNo, S.VergiDairesi
 FROM ((OnayHrkTarihce AS T LEFT JOIN Satici AS S ON T.KayitRef = S.SaticiRef) LEFT JOIN SaticiGrup AS SG ON S.SaticiGrupRef = SG.SaticiGrupRef)
  LEFT JOIN Sehirler AS SE ON S.Sehir = SE.SehirKod
 WHERE T.OnayAlanRef = 1;
CREATE VIEW OnayHrkTarihceSource_SaticiHesap AS
 SELECT T.*, SH.SaticiRef, S.SaticiCode, S.Unvan, SG.SaticiGrupAd, SH.BankaKod, BA.BankaAd, SH.SubeKod, SB.SubeAd, SH.Hesap, DT.DovizAd
 FROM ((((((OnayHrkTarihce AS T LEFT JOIN SaticiHesap AS SH ON T.KayitRef = SH.SaticiHspRef) LEFT JOIN Satici AS S ON SH.SaticiRef = S.SaticiRef)
  LEFT JOIN SaticiGrup AS SG ON S.SaticiGrupRef = SG.SaticiGrupRef) LEFT JOIN Bankalar AS BA ON SH.BankaKod = BA.BankaKod)
  LEFT JOIN Subeler AS SB ON SH.BankaKod = SB.BankaKod AND SH.SubeKod = SB.SubeKod) LEFT JOIN DovizTurleri AS DT ON SH.DovizRef = DT.DovizRef)
 WHERE T.OnayAlanRef = 4;
CREATE VIEW OnayHrkTarihceSource_Odeme AS
 SELECT T.*, O.OdemeTarih, O.Adet, O.Tutar, DT.DovizAd
 FROM (OnayHrkTarihce AS T LEFT JOIN Odeme AS O ON T.KayitRef = O.OdemeRef) LEFT JOIN DovizTurleri AS DT ON O.DovizRef = DT.DovizRef
 WHERE T.OnayAlanRef = 2;
CREATE VIEW OnayHrkTarihceSource_OdemeDetay AS
 SELECT T.*, D.OdemeRef, O.OdemeTarih, S.SaticiCode, S.Unvan, D.BankaKod, BA.BankaAd, D.SubeKod, SB.SubeAd, D.Hesap, DT.DovizAd, D.Tutar
 FROM ((((((OnayHrkTarihce AS T LEFT JOIN OdemeDetay AS D ON T.KayitRef = D.OdemeDetayRef) LEFT JOIN Odeme AS O ON D.OdemeRef = O.OdemeRef)
  LEFT JOIN Satici AS S ON D.SaticiRef = S.SaticiRef) LEFT JOIN Bankalar AS BA ON D.BankaKod = BA.BankaKod)
  LEFT JOIN Subeler AS SB ON D.BankaKod = SB.BankaKod AND D.SubeKod = SB.SubeKod) LEFT JOIN DovizTurleri AS DT ON D.DovizRef = DT.DovizRef)
 WHERE T.OnayAlanRef = 3;

-- export templates: a saved template's columns
CREATE VIEW SablonExpTempSorgu AS
 SELECT E.SablonRef AS SablonExpRef, T.*, CASE WHEN D.KolonAdi IS NULL THEN 0 ELSE 1 END AS Varmi,
  IFNULL(D.Baslangic, 0) AS BaslangicDetay, IFNULL(D.Uzunluk, 0) AS UzunlukDetay, IFNULL(D.SiraNo, 0) AS SiraNoDetay,
  IFNULL(D.VeriTipi, '') AS VeriTipiDetay, IFNULL(D.FormatTipi, '') AS FormatTipiDetay, IFNULL(D.Bosluk, '') AS BoslukDetay,
  IFNULL(D.BoslukYeri, 0) AS BoslukYeriDetay, IFNULL(D.NVAyirac, '.') AS NVAyiracDetay
 FROM (SablonExp AS E INNER JOIN SablonExpTemp AS T ON T.SablonYeri = E.SablonYeri)
  LEFT JOIN SablonExpDetay AS D ON D.SablonExpRef = E.SablonRef AND D.KolonAdi = T.KolonAdi AND D.KolonOzel = 0;

-- report queries rewritten through DAO (QueryDef.SQL) by Globals.frmLogSourceVer and frmOnayHrkTarihce
CREATE VIEW rpt_LogList_Firma AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], L.FirmaRef AS [Firma No], L.FirmaAd AS [Firma Adı],
  L.SubeKod, SW.SubeAd AS Sube, L.Hesap, DT.DovizAd AS Doviz, L.URF, L.VergiNo, L.VergiDairesi, L.Aciklama, SD.SilindiAd AS [Iptal]
 FROM ((((Firma_Log AS L INNER JOIN Subeler_Welveto AS SW ON L.SubeKod = SW.SubeKod) INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef)
  INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef) INNER JOIN DovizTurleri AS DT ON L.DovizRef = DT.DovizRef)
  INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef;
CREATE VIEW rpt_LogList_Kullanici AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], L.KulRef AS [Kullanıcı Kodu], L.KulAd AS [Kullanıcı Adı],
  L.AdSoyad AS [Ad Soyad], SD.SilindiAd AS [Iptal]
 FROM ((Kullanicilar_Log AS L INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef) INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef)
  INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef;
CREATE VIEW rpt_LogList_Odeme AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], L.OdemeRef AS [Odeme No], L.OdemeTarih AS [Odeme Tarihi],
  L.SubeKod, SW.SubeAd, L.Hesap, DT.DovizAd AS Doviz, L.Adet, L.Tutar, SD.SilindiAd AS [Iptal], OD.OnayDurumAd AS [Onay Durumu]
 FROM (((((Odeme_Log AS L INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef) INNER JOIN OnayDurumlari AS OD ON L.Onay = OD.OnayDurumRef)
  INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef) INNER JOIN Subeler_Welveto AS SW ON L.SubeKod = SW.SubeKod)
  INNER JOIN DovizTurleri AS DT ON L.DovizRef = DT.DovizRef) INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef;
CREATE VIEW rpt_LogList_OdemeDetay AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], O.OdemeRef AS [Odeme No], L.OdemeDetayRef AS [Satır No],
  O.OdemeTarih AS [Odeme Tarihi], S.SaticiCode AS [Satıcı Kodu], S.Unvan, L.BankaKod, B.BankaAd, L.SubeKod, SB.SubeAd, L.Hesap, DT.DovizAd AS Doviz,
  L.Tutar, SD.SilindiAd AS [Iptal], OD.OnayDurumAd AS [Onay Durumu]
 FROM ((((((((OdemeDetay_Log AS L INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef) INNER JOIN OnayDurumlari AS OD ON L.Onay = OD.OnayDurumRef)
  INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef) INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef)
  INNER JOIN Subeler AS SB ON L.BankaKod = SB.BankaKod AND L.SubeKod = SB.SubeKod) INNER JOIN Bankalar AS B ON SB.BankaKod = B.BankaKod)
  INNER JOIN Satici AS S ON L.SaticiRef = S.SaticiRef) INNER JOIN DovizTurleri AS DT ON L.DovizRef = DT.DovizRef)
  INNER JOIN Odeme AS O ON L.OdemeRef = O.OdemeRef;
CREATE VIEW rpt_LogList_Satici AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], L.SaticiCode AS [Satıcı Kodu], L.Unvan,
  SG.SaticiGrupAd AS [Grup Ad], L.VergiNo, L.VergiDairesi, L.Tel, L.Fax, L.EmailAdres, SE.SehirAd AS Sehir, SD.SilindiAd AS [Iptal], OD.OnayDurumAd AS [Onay Durumu]
 FROM (((((Satici_Log AS L INNER JOIN SaticiGrup AS SG ON L.SaticiGrupRef = SG.SaticiGrupRef) INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef)
  INNER JOIN OnayDurumlari AS OD ON L.Onay = OD.OnayDurumRef) INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef)
  INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef) INNER JOIN Sehirler AS SE ON L.Sehir = SE.SehirKod;
CREATE VIEW rpt_LogList_SaticiHesap AS
 SELECT K.KulAd AS [Kullanıcı Ad], L.LogTarih AS [Islem Tarihi], LT.LogIslemAd AS [Islem Tipi], S.SaticiCode AS [Satıcı Kodu], S.Unvan,
  SG.SaticiGrupAd AS [Grup Ad], L.BankaKod, B.BankaAd, L.SubeKod, SB.SubeAd, L.Hesap, DT.DovizAd AS Doviz, SD.SilindiAd AS [Iptal], OD.OnayDurumAd AS [Onay Durumu]
 FROM ((((((((SaticiHesap_Log AS L INNER JOIN Satici AS S ON L.SaticiRef = S.SaticiRef) INNER JOIN SaticiGrup AS SG ON S.SaticiGrupRef = SG.SaticiGrupRef)
  INNER JOIN Subeler AS SB ON L.SubeKod = SB.SubeKod AND L.BankaKod = SB.BankaKod) INNER JOIN Bankalar AS B ON SB.BankaKod = B.BankaKod)
  INNER JOIN Kullanicilar AS K ON L.LogKulRef = K.KulRef) INNER JOIN OnayDurumlari AS OD ON L.Onay = OD.OnayDurumRef)
  INNER JOIN SilindiDurumlari AS SD ON L.Silindi = SD.SilindiRef) INNER JOIN LogIslemTipleri AS LT ON L.LogIslemRef = LT.LogIslemRef)
  INNER JOIN DovizTurleri AS DT ON L.DovizRef = DT.DovizRef;
CREATE VIEW rpt_OnayList_Satici AS
 SELECT SaticiCode AS [Satıcı Kodu], Unvan, SaticiGrupAd AS Grup, SehirAd AS Sehir, VergiNo AS [Vergi No], VergiDairesi AS [Vergi Dairesi], OnayIslemAd AS Islem,
  OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu],
  OnayIstekTarih2 AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, SistemTarihi AS [Sistem Tarihi]
 FROM OnayHrkTarihceSource_Satici;
CREATE VIEW rpt_OnayList_SaticiHesap AS
 SELECT SaticiCode AS [Satıcı Kodu], Unvan, SaticiGrupAd AS Grup, BankaKod, BankaAd, SubeKod, SubeAd, Hesap, DovizAd AS [Para Kodu], OnayIslemAd AS Islem,
  OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu],
  OnayIstekTarih2 AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, SistemTarihi AS [Sistem Tarihi]
 FROM OnayHrkTarihceSource_SaticiHesap;
CREATE VIEW rpt_OnayList_Odeme AS
 SELECT KayitRef AS [Odeme No], OdemeTarih AS [Odeme Tarihi], Adet, Tutar, DovizAd AS [Para Kodu], OnayIslemAd AS Islem, OnayHrkTipAd AS Tipi,
  OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu], OnayIstekTarih2 AS [Onayı Isteme Tarihi],
  KulAd AS Kullanıcı, SistemTarihi AS [Sistem Tarihi]
 FROM OnayHrkTarihceSource_Odeme;
CREATE VIEW rpt_OnayList_OdemeDetay AS
 SELECT OdemeRef AS [Odeme No], OdemeTarih AS [Odeme Tarihi], SaticiCode AS [Satıcı Kodu], Unvan, BankaKod, BankaAd, SubeKod, SubeAd, Hesap, DovizAd AS [Para Kodu],
  Tutar, OnayIslemAd AS Islem, OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu],
  OnayIstekTarih2 AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, SistemTarihi AS [Sistem Tarihi]
 FROM OnayHrkTarihceSource_OdemeDetay;
-- indexes
CREATE INDEX ixSatici ON Satici (SaticiRef);
CREATE INDEX ixSaticiHesap ON SaticiHesap (SaticiRef);
CREATE INDEX ixOdeme ON Odeme (OdemeRef);
CREATE INDEX ixOdemeDetay ON OdemeDetay (OdemeRef);
CREATE INDEX ixOnayHareket ON OnayHareket (OnayAlanRef, KayitRef);
