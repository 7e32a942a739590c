-- IXBSIRKET, definitions kept by the maker's library (the Obredex stand-in reads them): rights,
-- parameters, fiscal periods, captions, lookups and exchange rates. Same DDL subset as
-- IXBSIRKET.sql.

-- Rights: a row grants the right YETKIHAK (a member name of Yetki.Teklif, Yetki.Servis or
-- Yetki.Satinalma, YETKIALAN) to the permission profile YETKIKOD (TKULDETAY.KULYETKIKOD).
CREATE TABLE TYETKI (
    YETKIKOD varchar(40) NOT NULL,
    YETKIALAN varchar(40) NOT NULL,
    YETKIHAK varchar(100) NOT NULL,
    PRIMARY KEY (YETKIKOD, YETKIALAN, YETKIHAK)
)
GO

-- Parameters of ParamList.Teklif, ServisTeklif, Depo and Siparis (PRMGRUP), by name. A missing
-- row means the parameter's default: 0 or empty.
CREATE TABLE TPARAMETRE (
    PRMGRUP varchar(40) NOT NULL,
    PRMAD varchar(100) NOT NULL,
    PRMDEGER varchar(200) NOT NULL DEFAULT '',
    PRIMARY KEY (PRMGRUP, PRMAD)
)
GO

-- Fiscal periods: documents may be dated only inside an open one (DONKAPALI 0).
CREATE TABLE TDONEM (
    DONYIL int NOT NULL PRIMARY KEY,
    DONBASTAR datetime NOT NULL,
    DONBITTAR datetime NOT NULL,
    DONKAPALI int NOT NULL DEFAULT 0
)
GO

-- Captions of the special codes 1-3 of a module (Titles); none means "Özel Kod 1..3".
CREATE TABLE TOZKODBASLIK (
    OZBMODUL int NOT NULL PRIMARY KEY,
    OZBSAHA1 varchar(100) NOT NULL DEFAULT '',
    OZBSAHA2 varchar(100) NOT NULL DEFAULT '',
    OZBSAHA3 varchar(100) NOT NULL DEFAULT ''
)
GO

-- Special codes of a module: OZKSAHA 1-3 the header codes, 9 the line code.
CREATE TABLE TOZELKOD (
    OZKMODUL int NOT NULL,
    OZKSAHA int NOT NULL,
    OZKKOD varchar(40) NOT NULL,
    OZKACIKLAMA varchar(200) NOT NULL DEFAULT '',
    PRIMARY KEY (OZKMODUL, OZKSAHA, OZKKOD)
)
GO

-- Salespeople (DtPlasiyerler, FrmListSatici); SATPLSKOD is a user code (TKULDETAY.KULKOD).
CREATE TABLE SATPLASIYER (
    SATPLSKOD varchar(40) NOT NULL PRIMARY KEY,
    SATPLSUNVAN varchar(200) NOT NULL DEFAULT ''
)
GO

-- Delivery types (TeslimatTip lookups; TTEKFIS.TEKFISTESLIMATSEKLI holds TESID).
CREATE TABLE TTESLIMATTIP (
    TESID int NOT NULL PRIMARY KEY,
    TESADI varchar(200) NOT NULL DEFAULT ''
)
GO

-- Workplaces.
CREATE TABLE ISYERI (
    ISYKOD varchar(40) NOT NULL PRIMARY KEY,
    ISYADI varchar(200) NOT NULL DEFAULT ''
)
GO

-- Currencies, rate types and the daily rates (DovizKurlari, FrmListDovKurGecmis).
CREATE TABLE DOVKOD (
    DOVKOD varchar(40) NOT NULL PRIMARY KEY,
    DOVADI varchar(200) NOT NULL DEFAULT ''
)
GO

CREATE TABLE DOVTUR (
    DOVTURKOD varchar(40) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE DOVKUR (
    DOVKURID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DOVKURTAR datetime NOT NULL,
    DOVKURKOD varchar(40) NOT NULL,
    DOVKURTUR varchar(40) NOT NULL,
    DOVKUR numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- Carriers, drivers and vehicle plates.
CREATE TABLE TASIYICI (
    TASKOD varchar(40) NOT NULL PRIMARY KEY,
    TASUNVAN varchar(200) NOT NULL DEFAULT '',
    TASVERHESNO varchar(40) NOT NULL DEFAULT '',
    TASTCKIMLIKNO varchar(40) NOT NULL DEFAULT '',
    TASEKCHAR1 varchar(40) NOT NULL DEFAULT ''
)
GO

CREATE TABLE SURUCU (
    SURUCUKOD varchar(40) NOT NULL PRIMARY KEY,
    SURUCUADI varchar(200) NOT NULL DEFAULT '',
    SURUCUSOYADI varchar(200) NOT NULL DEFAULT '',
    SURUCUKIMLIKNO varchar(40) NOT NULL DEFAULT '',
    SURUCUARACPLAKA varchar(40) NOT NULL DEFAULT ''
)
GO

CREATE TABLE ARACPLAKA (
    ARACPLAKA varchar(40) NOT NULL PRIMARY KEY,
    ARACACIKLAMA varchar(200) NOT NULL DEFAULT ''
)
GO

-- Customers a user may see: a user with rows here sees only those CARKART codes.
CREATE TABLE TCARIKISIT (
    KULKOD varchar(40) NOT NULL,
    CARKOD varchar(40) NOT NULL,
    PRIMARY KEY (KULKOD, CARKOD)
)
GO

-- Reference rows ------------------------------------------------------------------------------

-- The signed-in user's profile holds every right of the module.
INSERT INTO TYETKI (YETKIKOD, YETKIALAN, YETKIHAK) VALUES
    ('ADMIN', 'Teklif', 'TKayit'), ('ADMIN', 'Teklif', 'Goruntule'), ('ADMIN', 'Teklif', 'DegisikligeIzinVer'),
    ('ADMIN', 'Teklif', 'KayitEklemeyeİzinVerme'), ('ADMIN', 'Teklif', 'Sil'), ('ADMIN', 'Teklif', 'Ac'),
    ('ADMIN', 'Teklif', 'Yazdir'), ('ADMIN', 'Teklif', 'TeklifOnayRed'), ('ADMIN', 'Teklif', 'TeklifOnayVer'),
    ('ADMIN', 'Teklif', 'Onayla'), ('ADMIN', 'Teklif', 'Gormek_Yetkisi'), ('ADMIN', 'Teklif', 'Duzenlemek_Yetkisi'),
    ('ADMIN', 'Teklif', 'SatirDovizYetkisi'), ('ADMIN', 'Teklif', 'Listeleme'),
    ('ADMIN', 'Teklif', 'Satis_Sipariş_Teklif_Toplamları'), ('ADMIN', 'Teklif', 'Satis_Sipariş_Teklif_Stok_Hizmet_Detayları'),
    ('ADMIN', 'Servis', 'SFisKayit'), ('ADMIN', 'Servis', 'Eski_Teklif_Goruntule'), ('ADMIN', 'Servis', 'Teklif_Degisikligine_Izin_Verme'),
    ('ADMIN', 'Servis', 'Teklif_Kayit_Eklemeye_İzin_Verme'), ('ADMIN', 'Servis', 'ServisTekliflerSil'), ('ADMIN', 'Servis', 'ServisTekliflerAc'),
    ('ADMIN', 'Servis', 'ServisTekliflerYazdir'), ('ADMIN', 'Servis', 'Yazdir'), ('ADMIN', 'Servis', 'TeklifOnayVer'),
    ('ADMIN', 'Servis', 'Onaylamak_Yetkisi'), ('ADMIN', 'Servis', 'Gormek_Yetkisi'), ('ADMIN', 'Servis', 'Duzenlemek_Yetkisi'),
    ('ADMIN', 'Servis', 'SatirDovizYetkisi'), ('ADMIN', 'Servis', 'Listeleme'),
    ('ADMIN', 'Satinalma', 'Satinalma_SatinalmaTeklifleri')
GO

INSERT INTO TPARAMETRE (PRMGRUP, PRMAD, PRMDEGER) VALUES
    ('Depo', 'KAnaDepoKodu', 'MERKEZ')
GO

INSERT INTO TDONEM (DONYIL, DONBASTAR, DONBITTAR, DONKAPALI) VALUES
    (2024, '20240101', '20241231 23:59:59', 0),
    (2025, '20250101', '20251231 23:59:59', 0),
    (2026, '20260101', '20261231 23:59:59', 0),
    (2027, '20270101', '20271231 23:59:59', 0),
    (2028, '20280101', '20281231 23:59:59', 0)
GO

INSERT INTO TTESLIMATTIP (TESID, TESADI) VALUES
    (1, 'Kargo'), (2, 'Ambar'), (3, 'Elden Teslim'), (4, 'Firma Aracı')
GO

INSERT INTO DOVKOD (DOVKOD, DOVADI) VALUES
    ('TL', 'Türk Lirası'), ('USD', 'Amerikan Doları'), ('EURO', 'Euro')
GO

INSERT INTO DOVTUR (DOVTURKOD) VALUES
    ('Döviz Alış'), ('Döviz Satış'), ('Efektif Alış'), ('Efektif Satış')
GO
