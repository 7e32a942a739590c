-- IXBSIRKET: the company database of IxbeTix (SQL Server schema).
-- It is the Initial Catalog of the connection: the program writes SirketName..TABLE or just
-- TABLE. The SQL Server stand-in (stubs/SqlServer) runs this file when its database is empty.
-- Allowed here: CREATE TABLE, CREATE FUNCTION dbo.TRK, INSERT INTO .. VALUES, comments that
-- start with two dashes, and batches separated by lines holding only GO.
--
-- Conventions (shared/notes/sql-surface.md, sections 1 and 3):
--   codes varchar(40), names and addresses varchar(200), free notes varchar(max),
--   amounts, quantities, prices and rates numeric(28,9), dates datetime,
--   flags that the code reads with CInt(x)=1 are int, bit only where a Boolean is read or sent.
--   Empty dates are 1900-01-01 (the code stores an empty string and tests Year=1900), never
--   NULL, except where the code stores NULL on purpose (TEKAKT.TEKAKTHATTAR,
--   FINPLN.FINPLNODEMETAR).
--   Columns are NOT NULL with a DEFAULT of 0, the empty string or 19000101 so that readers doing
--   CInt/CDec/CDate(x.ToString) never see NULL and rows inserted with a short column list
--   get empty values. The few nullable columns say why.
--   Names in SELECT * joins must stay unique across the joined tables (TTEKFIS, TTEKHAR,
--   TTEKSAT, SIRKETLOG, SIPFIS): FrmListSatinalmaTeklif wraps SELECT * in a derived table.

-- =============================================================================================
-- Scalar function of the other host applications (Logo, OneWare, TTech, Optik4GB,
-- TURKISH_SOFT modes): a Turkish character-set fix, here the identity.
-- =============================================================================================
CREATE FUNCTION dbo.TRK (@x NVARCHAR(MAX)) RETURNS NVARCHAR(MAX) AS BEGIN RETURN @x END
GO

-- =============================================================================================
-- 1.1 Quotation tables
-- =============================================================================================

-- TTEKFIS: quotation header. TEKFISID + the 77 columns of the INSERT in FrmTeklif.Kaydet.vb
-- (same order). TEKFISID comes back through SELECT SCOPE_IDENTITY().
-- TEKFISKAYNAK: 101 sales quotation, 125 service quotation.
-- TEKFISTESLIMATSEKLI: delivery type lookup id (-1 = none, int).
-- TEKFISTESLIMATSURE is the due (termin) date, TEKFISGECERLILIKSURE the validity date.
-- TEKFISCARTIP: Kayıtlı (CARKART) or Kayıtsız (SATKART).
-- TEKFISIHRAC, TEKFISILETISIM: radio-group indexes. TEKFISFATADRTIP: invoice address number
-- (BASLIKTAN.BASITEMNO). TEKFISBASFLAG: printed flag, int, read as CInt(x)=1 and cast to BIT
-- as TEKFISBASFLAG2 by the lists. TEKFISSIPREFNO: SIPFIS.SIPFISREFNO of the order made from
-- it. TEKFISSEVNO: level of the user who made it.
-- TEKFISKALINDTYOP is spelled this way everywhere in the code.
CREATE TABLE TTEKFIS (
    TEKFISID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TEKFISTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISEVRAKNO varchar(40) NOT NULL DEFAULT '',
    TEKFISEVRAKNO2 varchar(40) NOT NULL DEFAULT '',
    TEKFISKAYNAK int NOT NULL DEFAULT 0,
    TEKFISODEMESEKLI varchar(200) NOT NULL DEFAULT '',
    TEKFISTESLIMATSEKLI int NOT NULL DEFAULT 0,
    TEKFISTESLIMATSURE datetime NOT NULL DEFAULT '19000101',
    TEKFISGECERLILIKSURE datetime NOT NULL DEFAULT '19000101',
    TEKFISVADETAR datetime NOT NULL DEFAULT '19000101',
    TEKFISCARTIP varchar(40) NOT NULL DEFAULT '',
    TEKFISCARKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISCARUNVAN varchar(200) NOT NULL DEFAULT '',
    TEKFISYETKILI varchar(200) NOT NULL DEFAULT '',
    TEKFISVERDAIRE varchar(200) NOT NULL DEFAULT '',
    TEKFISVERHESNO varchar(40) NOT NULL DEFAULT '',
    TEKFISEPOSTA varchar(200) NOT NULL DEFAULT '',
    TEKFISOZKOD1 varchar(40) NOT NULL DEFAULT '',
    TEKFISOZKOD2 varchar(40) NOT NULL DEFAULT '',
    TEKFISOZKOD3 varchar(40) NOT NULL DEFAULT '',
    TEKFISACIKLAMA varchar(max) NOT NULL DEFAULT '',
    TEKFISSATKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISCARADR1 varchar(200) NOT NULL DEFAULT '',
    TEKFISCARADR2 varchar(200) NOT NULL DEFAULT '',
    TEKFISCARADR3 varchar(200) NOT NULL DEFAULT '',
    TEKFISCARULKE varchar(200) NOT NULL DEFAULT '',
    TEKFISCARIL varchar(200) NOT NULL DEFAULT '',
    TEKFISCARILCE varchar(200) NOT NULL DEFAULT '',
    TEKFISCARTEL varchar(40) NOT NULL DEFAULT '',
    TEKFISCARTEL2 varchar(40) NOT NULL DEFAULT '',
    TEKFISCARTEL3 varchar(40) NOT NULL DEFAULT '',
    TEKFISDOVTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISDOVTUR varchar(40) NOT NULL DEFAULT '',
    TEKFISDOVKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISDOVKUR numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISGENDOVTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISMALTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISINDTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISKDVMATRAHI numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISKDVTUTARI numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISGENTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISSEVKCARKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISSEVKCARUNVAN varchar(200) NOT NULL DEFAULT '',
    TEKFISSEVKYETKILI varchar(200) NOT NULL DEFAULT '',
    TEKFISIHRAC int NOT NULL DEFAULT 0,
    TEKFISILETISIM int NOT NULL DEFAULT 0,
    TEKFISILKTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISSONTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISILKKULKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISSONKULKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISNAKLIYE varchar(40) NOT NULL DEFAULT '',
    TEKFISPOSTAKODU varchar(40) NOT NULL DEFAULT '',
    TEKFISFATADRTIP int NOT NULL DEFAULT 0,
    TEKFISFATADR1 varchar(200) NOT NULL DEFAULT '',
    TEKFISFATADR2 varchar(200) NOT NULL DEFAULT '',
    TEKFISFATADR3 varchar(200) NOT NULL DEFAULT '',
    TEKFISFATULKE varchar(200) NOT NULL DEFAULT '',
    TEKFISFATIL varchar(200) NOT NULL DEFAULT '',
    TEKFISFATILCE varchar(200) NOT NULL DEFAULT '',
    TEKFISFATPOSTAKODU varchar(40) NOT NULL DEFAULT '',
    TEKFISGENISKYUZ numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISGENISKTUT numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISKALINDTYOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKFISDEPOKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISHAZKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISKONTKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISONAYKOD varchar(40) NOT NULL DEFAULT '',
    TEKFISKONTNOT varchar(max) NOT NULL DEFAULT '',
    TEKFISHAZNOT varchar(max) NOT NULL DEFAULT '',
    TEKFISONAYNOT varchar(max) NOT NULL DEFAULT '',
    TEKFISKONTTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISHAZTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISONAYTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISTALEPNO varchar(40) NOT NULL DEFAULT '',
    TEKFISBASFLAG int NOT NULL DEFAULT 0,
    TEKFISSIPREFNO int NOT NULL DEFAULT 0,
    TEKFISSEVNO int NOT NULL DEFAULT 0,
    TEKFISISYKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- TTEKHAR: quotation lines. TEKHARID + the 54 columns of the INSERT in FrmTeklif.Kaydet.vb (same
-- order). TEKHARID comes back through SELECT SCOPE_IDENTITY(). The lines are deleted and
-- inserted again on a save that changed them. SELECT * of this table is the data source of
-- the line grid, so every grid FieldName that is not an alias (TEKHARAMBALAJ,
-- TEKHARAMBALAJMIK, TEKHARSTKOZELLIK) is a column here.
-- TEKHARKODTIP: code type (1 stock, then service, text ...). Read with CInt, so NOT NULL.
-- TEKHARFIYTIP: price list number as text, or YOA/YOS/EUA/EUS/EPA/EPS/SA/SS.
-- TEKHARTERMINTAR: text yyyyMMdd HH:mm or empty (1900-01-01), read with CDate and YEAR()=1900.
-- TEKHARALISFIYNO: chosen supplier slot 0..3 of TTEKSAT (an empty string is stored as 0).
CREATE TABLE TTEKHAR (
    TEKHARID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TEKHARTEKFISID int NOT NULL DEFAULT 0,
    TEKHARKODTIP int NOT NULL DEFAULT 0,
    TEKHARSTKKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARSIRANO int NOT NULL DEFAULT 0,
    TEKHARSTKCINS varchar(200) NOT NULL DEFAULT '',
    TEKHARSTKBRM varchar(40) NOT NULL DEFAULT '',
    TEKHARMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARMIKTAR2 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARMIKTAR3 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARDEPOKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARFIYTIP varchar(40) NOT NULL DEFAULT '',
    TEKHARFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARKDVYUZ numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARKDVTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYUZ1 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYUZ2 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYUZ3 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYUZ4 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYUZ5 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYTUT1 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYTUT2 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYTUT3 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYTUT4 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARISKYTUT5 numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARINDTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARACIKLAMA varchar(200) NOT NULL DEFAULT '',
    TEKHARACIKLAMA2 varchar(200) NOT NULL DEFAULT '',
    TEKHARACIKLAMA3 varchar(200) NOT NULL DEFAULT '',
    TEKHARTERMINTAR datetime NOT NULL DEFAULT '19000101',
    TEKHARDOVKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARDOVTUR varchar(40) NOT NULL DEFAULT '',
    TEKHARDOVKUR numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARDOVFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARDOVTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    TEKHAREN numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARBOY numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARHACIM numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARYUKSEKLIK numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARAGIRLIK numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARNETFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARBARKOD varchar(40) NOT NULL DEFAULT '',
    TEKHAROZDESKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARBENZERKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARALISFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARALISDOVKOD varchar(40) NOT NULL DEFAULT '',
    TEKHARALISFIYNO int NOT NULL DEFAULT 0,
    TEKHARKARYUZ numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARGENINDYUZ numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARGENINDTOP numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARKDVMATRAH numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARDOVNETFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKHARPARTINO varchar(40) NOT NULL DEFAULT '',
    TEKHAROZKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- TTEKSAT: purchase offers for a quotation line (foreign trade module), three supplier slots.
-- TEKSATID + the 28 columns of the INSERT in FrmTeklif.Kaydet.vb (same order). FrmTeklif.Olay.vb
-- inserts only TEKSATHARID, TEKSATHARSIRANO, TEKSATTEKFISID, TEKSATSTKKOD, TEKSATMIKTAR,
-- TEKSATSTKCINS and TEKSATSTKBRM, the rest take their defaults.
-- TEKSATCARTIP/2/3: Cari, Aday or a blank. TEKSATHARID = TTEKHAR.TEKHARID.
-- TEKSATEURUSD and TEKSATTLUSD stay nullable without a default: the readers use
-- ISNULL(x,1) as divisor and factor (FrmListSatFiyat.vb), so an unset rate must be NULL,
-- not 0.
CREATE TABLE TTEKSAT (
    TEKSATID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TEKSATTEKFISID int NOT NULL DEFAULT 0,
    TEKSATSTKKOD varchar(40) NOT NULL DEFAULT '',
    TEKSATSTKCINS varchar(200) NOT NULL DEFAULT '',
    TEKSATSTKBRM varchar(40) NOT NULL DEFAULT '',
    TEKSATMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    TEKSATTERMINTAR datetime NOT NULL DEFAULT '19000101',
    TEKSATACIKLAMA varchar(200) NOT NULL DEFAULT '',
    TEKSATFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TEKSATDOVKOD varchar(40) NOT NULL DEFAULT '',
    TEKSATCARKOD varchar(40) NOT NULL DEFAULT '',
    TEKSATCARUNVAN varchar(200) NOT NULL DEFAULT '',
    TEKSATFIYAT2 numeric(28,9) NOT NULL DEFAULT 0,
    TEKSATDOVKOD2 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARKOD2 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARUNVAN2 varchar(200) NOT NULL DEFAULT '',
    TEKSATFIYAT3 numeric(28,9) NOT NULL DEFAULT 0,
    TEKSATDOVKOD3 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARKOD3 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARUNVAN3 varchar(200) NOT NULL DEFAULT '',
    TEKSATTERMINTAR2 datetime NOT NULL DEFAULT '19000101',
    TEKSATTERMINTAR3 datetime NOT NULL DEFAULT '19000101',
    TEKSATEURUSD numeric(28,9) NULL,
    TEKSATTLUSD numeric(28,9) NULL,
    TEKSATCARTIP3 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARTIP2 varchar(40) NOT NULL DEFAULT '',
    TEKSATCARTIP varchar(40) NOT NULL DEFAULT '',
    TEKSATHARID int NOT NULL DEFAULT 0,
    TEKSATHARSIRANO int NOT NULL DEFAULT 0
)
GO

-- TEKAKT: activity / status log of a quotation, written by ManageAktivite from the Aktivite
-- model (its 17 properties, same order). The first column is an int id: FrmTeklif.YeniSil.vb runs
-- select top 1 * through ExecuteScalar and converts the first column to Integer.
-- TEKAKTREFNO = TTEKFIS.TEKFISID, TEKAKTMODUL = 101 or 125 (TEKFISKAYNAK).
-- TEKAKTDURUMU: Oluşturuldu, Güncellendi, Kazanıldı, Kaybedildi, Satınalma Bekliyor,
-- Satınalma Fiyat Bekliyor, Satınalma Fiyat Araştırıldı, Satınalma Talep Oluşturuldu.
-- TEKAKTHATIRLAT and TEKAKTTAMAM are Boolean in the model: bit.
-- TEKAKTHATTAR is nullable on purpose: the model property is Date? and is set to Nothing.
CREATE TABLE TEKAKT (
    TEKAKTID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TEKAKTREFNO int NOT NULL DEFAULT 0,
    TEKAKTSIRANO int NOT NULL DEFAULT 0,
    TEKAKTKOD varchar(40) NOT NULL DEFAULT '',
    TEKAKTMODUL int NOT NULL DEFAULT 0,
    TEKAKTDURUMU varchar(50) NOT NULL DEFAULT '',
    TEKAKTTAR datetime NOT NULL DEFAULT '19000101',
    TEKAKTEKLEMETAR datetime NOT NULL DEFAULT '19000101',
    TEKAKTGUNCELLEMETAR datetime NOT NULL DEFAULT '19000101',
    TEKAKTEKLEYEN varchar(40) NOT NULL DEFAULT '',
    TEKAKTGUNCELLEYEN varchar(40) NOT NULL DEFAULT '',
    TEKAKTHATIRLAT bit NOT NULL DEFAULT 0,
    TEKAKTHATNOT varchar(max) NOT NULL DEFAULT '',
    TEKAKTHATTAR datetime NULL,
    TEKAKTTAMAM bit NOT NULL DEFAULT 0,
    TEKAKTOKMESAJ varchar(max) NOT NULL DEFAULT '',
    TEKAKTNEDEN int NOT NULL DEFAULT 0,
    TEKAKTNOT varchar(max) NOT NULL DEFAULT ''
)
GO

-- TTEKFISONAY: approvals and rejections of a quotation (written by FrmTeklifOnayRed).
-- TEKFISONAYREFNO = TTEKFIS.TEKFISID. TEKFISONAYFLAG: a TeklifOnayDurum value (int).
-- TEKFISONAYTAR must exist here: the lists order the correlated subquery by TEKFISONAYTAR,
-- which has to bind to this table and not to TTEKFIS.TEKFISONAYTAR.
-- TEKFISONAYKAYNAK (the module FrmTeklifOnayRed is given) and TEKFISONAYKULKOD (who decided)
-- are for that writer, the program itself does not read them.
CREATE TABLE TTEKFISONAY (
    TEKFISONAYID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TEKFISONAYREFNO int NOT NULL DEFAULT 0,
    TEKFISONAYKAYNAK int NOT NULL DEFAULT 0,
    TEKFISONAYFLAG int NOT NULL DEFAULT 0,
    TEKFISONAYMESAJ varchar(max) NOT NULL DEFAULT '',
    TEKFISONAYTAR datetime NOT NULL DEFAULT '19000101',
    TEKFISONAYKULKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- TTEKFISTOPLAM: header extras (carrier, driver, plate, deposit ...), written by
-- ManageTeklif.CreateToplam / DeleteToplam. TFTREFNO = TTEKFIS.TEKFISID.
-- TFTKONU codes: 6757 carrier code, 6417 carrier name, 6418 ID type (TFTTAMSAYI1: 0 tax no,
-- 1 TC no), 6419 ID number, 6753 delivered by, 6758 driver code, 6421 driver name,
-- 6422 driver surname, 6423 driver TC no, 6424 plate, 6759 deposit (TFTACIKLAMA1 currency,
-- TFTTUTAR amount). TFTTAMSAYI1 is read with CInt and no null guard.
CREATE TABLE TTEKFISTOPLAM (
    TFTREFNO int NOT NULL DEFAULT 0,
    TFTKONU int NOT NULL DEFAULT 0,
    TFTBASLIK varchar(200) NOT NULL DEFAULT '',
    TFTACIKLAMA1 varchar(200) NOT NULL DEFAULT '',
    TFTTAMSAYI1 int NOT NULL DEFAULT 0,
    TFTTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    TFTORAN numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- TTEKHARTOPLAM: line extras (packaging), written by ManageTeklif.CreateHarToplam /
-- DeleteHarToplam. THTREFNO = TTEKHAR.TEKHARID, THTTIPI = TTEKFIS.TEKFISID.
-- THTKONU 1 = packaging text (THTACIKLAMA1), 2 = packaging quantity (THTSAYI1).
CREATE TABLE TTEKHARTOPLAM (
    THTREFNO int NOT NULL DEFAULT 0,
    THTTIPI int NOT NULL DEFAULT 0,
    THTTAR datetime NOT NULL DEFAULT '19000101',
    THTKONU int NOT NULL DEFAULT 0,
    THTBASLIK varchar(200) NOT NULL DEFAULT '',
    THTACIKLAMA1 varchar(200) NOT NULL DEFAULT '',
    THTSAYI1 numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- TSTKHAROZELLIK: attributes of the stock on a document line. STKFISID = the document id
-- (TEKFISID for quotations, SIPFISREFNO for orders), STKMODUL = its module (101, 125, 17).
-- Columns in the order of the INSERT in FrmTeklif.Kaydet.vb.
CREATE TABLE TSTKHAROZELLIK (
    STKFISID int NOT NULL DEFAULT 0,
    STKHAROZSTKKOD varchar(40) NOT NULL DEFAULT '',
    STKHAROZELLIK varchar(200) NOT NULL DEFAULT '',
    STKHARDEGER varchar(200) NOT NULL DEFAULT '',
    STKHARDEGER2 varchar(200) NOT NULL DEFAULT '',
    STKHARDEGER3 varchar(200) NOT NULL DEFAULT '',
    STKHARDEGER4 varchar(200) NOT NULL DEFAULT '',
    STKHARDEGER5 varchar(200) NOT NULL DEFAULT '',
    STKMODUL int NOT NULL DEFAULT 0
)
GO

-- EVRAKNO: document number counters, one row per module and series. The save reads
-- EVRONTAKI (prefix), EVRNO (the number to hand out now) and EVRHANEBOY (digits of the
-- number part) for EVRSIRANO=1, builds prefix + zero-padded number and stores EVRNO+1.
CREATE TABLE EVRAKNO (
    EVRNOMODUL int NOT NULL,
    EVRSIRANO int NOT NULL,
    EVRONTAKI varchar(40) NOT NULL DEFAULT '',
    EVRNO int NOT NULL DEFAULT 0,
    EVRHANEBOY int NOT NULL DEFAULT 0,
    PRIMARY KEY (EVRNOMODUL, EVRSIRANO)
)
GO

-- ACIKLAMALAR: notes of a document (copied from the quotation to the order, ACIKTIP 2).
-- Columns in the order of the INSERT in TeklifManage.vb.
CREATE TABLE ACIKLAMALAR (
    ACIKMODUL int NOT NULL DEFAULT 0,
    ACIKKONU int NOT NULL DEFAULT 0,
    ACIKTIP int NOT NULL DEFAULT 0,
    ACIKKOD varchar(40) NOT NULL DEFAULT '',
    ACIKREFNO int NOT NULL DEFAULT 0,
    ACIKITEMNO int NOT NULL DEFAULT 0,
    ACIKDETAY varchar(max) NOT NULL DEFAULT ''
)
GO

-- TODEMEPLAN: payment plan of a document (UserOdemePlan1 reads and writes it).
-- ODEREFNO is the row id (the copy to FINPLN orders by it), ODEKAYNAKREFNO = TEKFISID,
-- ODEMODUL = 101 or 125. ODETIP: payment method text (rows with an empty one are skipped).
-- Its values are passed as they are into FINPLN, so they are never NULL.
CREATE TABLE TODEMEPLAN (
    ODEREFNO int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ODEKAYNAKREFNO int NOT NULL DEFAULT 0,
    ODEMODUL int NOT NULL DEFAULT 0,
    ODETIP varchar(200) NOT NULL DEFAULT '',
    ODEVADETAR datetime NOT NULL DEFAULT '19000101',
    ODEACIKLAMA varchar(200) NOT NULL DEFAULT '',
    ODETUTAR numeric(28,9) NOT NULL DEFAULT 0,
    ODEDOVKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- FINPLN: finance plan entries (write-only here, TeklifManage.vb copies the payment plan of a
-- quotation to its order). Columns after the id in the order of that INSERT.
-- FINPLNDDOVIZKODU is spelled with a double D, as in the code.
-- FINPLNTEKRARTIPI is bit (the code sends the text False).
-- FINPLNODEMETAR is nullable on purpose: the code sends DBNull.Value (not paid yet).
CREATE TABLE FINPLN (
    FINPLNID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FINPLNTOPID int NOT NULL DEFAULT 0,
    FINPLNFIRMA int NOT NULL DEFAULT 0,
    FINPLNTAR datetime NOT NULL DEFAULT '19000101',
    FINPLNKATEGORI varchar(200) NOT NULL DEFAULT '',
    FINPLNISLEM varchar(40) NOT NULL DEFAULT '',
    FINPLNKARTTIPI varchar(40) NOT NULL DEFAULT '',
    FINPLNKARTKODU varchar(40) NOT NULL DEFAULT '',
    FINPLNKARTUNVAN varchar(200) NOT NULL DEFAULT '',
    FINPLNODEMESEKLI varchar(200) NOT NULL DEFAULT '',
    FINPLNVADETAR datetime NOT NULL DEFAULT '19000101',
    FINPLNACIKLAMA varchar(200) NOT NULL DEFAULT '',
    FINPLNTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    FINPLNDDOVIZKODU varchar(40) NOT NULL DEFAULT '',
    FINPLNDOVIZTURU varchar(40) NOT NULL DEFAULT '',
    FINPLNODEMETAR datetime NULL,
    FINPLNODENENTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    FINPLNODENDIFLAG int NOT NULL DEFAULT 0,
    FINPLNTEKRARTIPI bit NOT NULL DEFAULT 0,
    FINPLNTEKRARSAYISI int NOT NULL DEFAULT 0,
    FINPLNTEKRARHSONU int NOT NULL DEFAULT 0,
    FINPLNILKKULKOD varchar(40) NOT NULL DEFAULT '',
    FINPLNSONKULKOD varchar(40) NOT NULL DEFAULT '',
    FINPLNILKTAR datetime NOT NULL DEFAULT '19000101',
    FINPLNSONTAR datetime NOT NULL DEFAULT '19000101',
    FINPLNKAYNAKID int NOT NULL DEFAULT 0,
    FINPLNKAYNAK int NOT NULL DEFAULT 0
)
GO

-- SIRKETLOG: who created and who last changed a record, written by Genel.SetSirketLog and
-- LEFT JOINed by the lists (one row per record: SIRLOGMODUL 101/125, SIRLOGKONU 2,
-- SIRLOGKYTTIPI 3, SIRLOGKYTREFNO = TEKFISID). SIRLOGKYTKOD takes the text argument of
-- SetSirketLog (a record code, the quotation save passes an empty string).
CREATE TABLE SIRKETLOG (
    SIRLOGMODUL int NOT NULL DEFAULT 0,
    SIRLOGKONU int NOT NULL DEFAULT 0,
    SIRLOGKYTTIPI int NOT NULL DEFAULT 0,
    SIRLOGKYTREFNO int NOT NULL DEFAULT 0,
    SIRLOGKYTKOD varchar(40) NOT NULL DEFAULT '',
    SIRLOGILKKULKOD varchar(40) NOT NULL DEFAULT '',
    SIRLOGILKTAR datetime NOT NULL DEFAULT '19000101',
    SIRLOGSONKULKOD varchar(40) NOT NULL DEFAULT '',
    SIRLOGSONTAR datetime NOT NULL DEFAULT '19000101'
)
GO

-- SIPFIS: sales order header, written by ManageSiparis.CreateSiparis from the model
-- ModelSiparisGrup.SIPFIS (every scalar property), read by FrmSecAdres.vb.
-- SIPFISREFNO is the order id (identity, CreateSiparis returns it as RefNo).
-- SIPFISEVRAKNO is the order document number of its own, from the EVRAKNO counter of module 17
-- (the model fills SIPFISEVRAKNO2 with the quotation number and SIPFISEVRAKNO3 with the request
-- number).
-- SIPFISKAYNAK 17 (orders). SIPFISKARSILAFLAG and SIPFISKESINFLAG are int flags (1).
-- SIPFISKAPORA is the deposit amount: numeric like every amount.
CREATE TABLE SIPFIS (
    SIPFISREFNO int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SIPFISTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISEVRAKNO varchar(40) NOT NULL DEFAULT '',
    SIPFISEVRAKNO2 varchar(40) NOT NULL DEFAULT '',
    SIPFISEVRAKNO3 varchar(40) NOT NULL DEFAULT '',
    SIPFISKAYNAK int NOT NULL DEFAULT 0,
    SIPFISTIPI int NOT NULL DEFAULT 0,
    SIPFISSEVNO int NOT NULL DEFAULT 0,
    SIPFISCARKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISCARUNVAN varchar(200) NOT NULL DEFAULT '',
    SIPFISYETKILI varchar(200) NOT NULL DEFAULT '',
    SIPFISVERDAIRE varchar(200) NOT NULL DEFAULT '',
    SIPFISVERHESNO varchar(40) NOT NULL DEFAULT '',
    SIPFISADRESNO int NOT NULL DEFAULT 0,
    SIPFISADRES1 varchar(200) NOT NULL DEFAULT '',
    SIPFISADRES2 varchar(200) NOT NULL DEFAULT '',
    SIPFISADRES3 varchar(200) NOT NULL DEFAULT '',
    SIPFISIL varchar(200) NOT NULL DEFAULT '',
    SIPFISILCE varchar(200) NOT NULL DEFAULT '',
    SIPFISULKE varchar(200) NOT NULL DEFAULT '',
    SIPFISPOSTAKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISADRSEVKTELEFON varchar(40) NOT NULL DEFAULT '',
    SIPFISADRSEVKYETKILI varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADRNO int NOT NULL DEFAULT 0,
    SIPFISFATADR1 varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADR2 varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADR3 varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADRIL varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADRILCE varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADRULKE varchar(200) NOT NULL DEFAULT '',
    SIPFISFATADRPOSTA varchar(40) NOT NULL DEFAULT '',
    SIPFISFATADRTELEFON varchar(40) NOT NULL DEFAULT '',
    SIPFISFATADRYETKILI varchar(200) NOT NULL DEFAULT '',
    SIPFISANADEPO varchar(40) NOT NULL DEFAULT '',
    SIPFISISYKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISSATKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISOZKOD1 varchar(40) NOT NULL DEFAULT '',
    SIPFISOZKOD2 varchar(40) NOT NULL DEFAULT '',
    SIPFISOZKOD3 varchar(40) NOT NULL DEFAULT '',
    SIPFISACIKLAMA1 varchar(max) NOT NULL DEFAULT '',
    SIPFISACIKLAMA2 varchar(max) NOT NULL DEFAULT '',
    SIPFISACIKLAMA3 varchar(max) NOT NULL DEFAULT '',
    SIPFISHAZKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISHAZTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISHAZNOT varchar(max) NOT NULL DEFAULT '',
    SIPFISONAYKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISONAYTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISONAYNOT varchar(max) NOT NULL DEFAULT '',
    SIPFISKONTKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISKONTTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISKONTNOT varchar(max) NOT NULL DEFAULT '',
    SIPFISDOVKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISDOVTUR varchar(40) NOT NULL DEFAULT '',
    SIPFISDOVKUR numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISDOVTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISVADETAR datetime NOT NULL DEFAULT '19000101',
    SIPFISGECERTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISTERMINTAR datetime NOT NULL DEFAULT '19000101',
    SIPFISMALTOP numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISGENINDTOP numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISKALINDYTOP numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISARATOPLAM numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISBRUTTOPLAM numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISKDVMATRAHI numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISKDVTUTARI numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISGENTOPLAM numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISGENDOVTOP numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISIHRAC int NOT NULL DEFAULT 0,
    SIPFISKARSILAFLAG int NOT NULL DEFAULT 0,
    SIPFISKESINFLAG int NOT NULL DEFAULT 0,
    SIPFISTASKOD varchar(40) NOT NULL DEFAULT '',
    SIPFISTASUNVAN varchar(200) NOT NULL DEFAULT '',
    SIPFISVERKIMTIP int NOT NULL DEFAULT 0,
    SIPFISVERKIMNO varchar(40) NOT NULL DEFAULT '',
    SIPFISTESLIMEDEN varchar(200) NOT NULL DEFAULT '',
    SIPFISSURUCUKODU varchar(40) NOT NULL DEFAULT '',
    SIPFISSURUCUADI varchar(200) NOT NULL DEFAULT '',
    SIPFISSURUCUSOYADI varchar(200) NOT NULL DEFAULT '',
    SIPFISSURUCUTCNO varchar(40) NOT NULL DEFAULT '',
    SIPFISARACPLAKA varchar(40) NOT NULL DEFAULT '',
    SIPFISKAPORA numeric(28,9) NOT NULL DEFAULT 0,
    SIPFISKAPORADOVKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- SIPHAR: sales order lines, written by ManageSiparis.CreateSiparis from the model
-- ModelSiparisGrup.SIPHAR (every property). SIPHARID is the line id, SIPHARSIPFISID links
-- the line to SIPFIS.SIPFISREFNO. The values mirror TTEKHAR (EBT* = dimensions:
-- AGR weight, EN width, HCM volume, BOY length, YUK height).
-- SIPHARKODTIP and SIPHARSIRANO are int like their TEKHAR sources, SIPHARTERMINTAR datetime.
-- SIPHARKARSILAFLAG is an int flag (1).
CREATE TABLE SIPHAR (
    SIPHARID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SIPHARSIPFISID int NOT NULL DEFAULT 0,
    SIPHARSIRANO int NOT NULL DEFAULT 0,
    SIPHARKODTIP int NOT NULL DEFAULT 0,
    SIPHARSTKKOD varchar(40) NOT NULL DEFAULT '',
    SIPHARSTKCINS varchar(200) NOT NULL DEFAULT '',
    SIPHARSTKBRM varchar(40) NOT NULL DEFAULT '',
    SIPHARDEPOKOD varchar(40) NOT NULL DEFAULT '',
    SIPHARFIYTIP varchar(40) NOT NULL DEFAULT '',
    SIPHARMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARMIKTAR2 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARMIKTAR3 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARKDVYUZ numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARKDVTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARKDVMATRAH numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYUZ1 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYUZ2 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYUZ3 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYUZ4 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYUZ5 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYTUT1 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYTUT2 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYTUT3 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYTUT4 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARISKYTUT5 numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARTOPLAMIND numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARNETFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARNETTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARTOPLAMTUT numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAROTVMATRAH numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAROTVTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARDOVKOD varchar(40) NOT NULL DEFAULT '',
    SIPHARDOVTUR varchar(40) NOT NULL DEFAULT '',
    SIPHARDOVKUR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARDOVFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARDOVTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARTERMINTAR datetime NOT NULL DEFAULT '19000101',
    SIPHARACIKLAMA varchar(200) NOT NULL DEFAULT '',
    SIPHARACIKLAMA1 varchar(200) NOT NULL DEFAULT '',
    SIPHARACIKLAMA2 varchar(200) NOT NULL DEFAULT '',
    SIPHARACIKLAMA3 varchar(200) NOT NULL DEFAULT '',
    SIPHAREBTEN numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAREBTBOY numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAREBTYUK numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAREBTHCM numeric(28,9) NOT NULL DEFAULT 0,
    SIPHAREBTAGR numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARBARKOD varchar(40) NOT NULL DEFAULT '',
    SIPHAROZDESKOD varchar(40) NOT NULL DEFAULT '',
    SIPHARBENZERKOD varchar(40) NOT NULL DEFAULT '',
    SIPHAROZKOD varchar(40) NOT NULL DEFAULT '',
    SIPHARPARTINO varchar(40) NOT NULL DEFAULT '',
    SIPHARAMBALAJ varchar(200) NOT NULL DEFAULT '',
    SIPHARAMBALAJMIK numeric(28,9) NOT NULL DEFAULT 0,
    SIPHARKARSILAFLAG int NOT NULL DEFAULT 0
)
GO

-- =============================================================================================
-- 1.2 Customers
-- =============================================================================================

-- CARKART: registered customer cards.
-- CARCALFLAG: 1 = active, 0 = closed (a closed customer cannot get a quotation). Its default
-- is 1 so that a card created with a short column list is an ordinary, active customer.
-- CARKARALISTEFLAG: 1 = blacklisted. CARMUAFGUN (days added to today for the due date),
-- CARHESAPGUN and the address numbers CARYAZADRNO, CARFATADRNO, CARIRSADRNO (ADRESLER.ADRITEMNO)
-- are read with CInt and no null guard.
-- CARSTKSATISFIYNO: default sales price list of the customer (copied into TEKHARFIYTIP).
-- CARLISFIYNO: customer discount list (CARFIYAT.CARFIYKOD). CAROZELKARTNO: the prospect code
-- this card was converted from.
CREATE TABLE CARKART (
    CARKOD varchar(40) NOT NULL PRIMARY KEY,
    CARUNVAN varchar(200) NOT NULL DEFAULT '',
    CARYETKILI varchar(200) NOT NULL DEFAULT '',
    CARUYARI varchar(max) NOT NULL DEFAULT '',
    CAROZKOD2 varchar(40) NOT NULL DEFAULT '',
    CARVERDAIRE varchar(200) NOT NULL DEFAULT '',
    CARVERHESNO varchar(40) NOT NULL DEFAULT '',
    CAROZELKARTNO varchar(40) NOT NULL DEFAULT '',
    CARCALFLAG int NOT NULL DEFAULT 1,
    CARKARALISTEFLAG int NOT NULL DEFAULT 0,
    CARMUAFGUN int NOT NULL DEFAULT 0,
    CARHESAPGUN int NOT NULL DEFAULT 0,
    CARYAZADRNO int NOT NULL DEFAULT 0,
    CARFATADRNO int NOT NULL DEFAULT 0,
    CARIRSADRNO int NOT NULL DEFAULT 0,
    CARBAKIYE numeric(28,9) NOT NULL DEFAULT 0,
    CARSTKSATISFIYNO varchar(40) NOT NULL DEFAULT '',
    CARLISFIYNO varchar(40) NOT NULL DEFAULT ''
)
GO

-- SATKART: prospects (Kayıtsız customers). Same meanings as CARKART, SATCALFLAG defaults to 1.
CREATE TABLE SATKART (
    SATKOD varchar(40) NOT NULL PRIMARY KEY,
    SATUNVAN varchar(200) NOT NULL DEFAULT '',
    SATYETKILI varchar(200) NOT NULL DEFAULT '',
    SATUYARI varchar(max) NOT NULL DEFAULT '',
    SATOZKOD2 varchar(40) NOT NULL DEFAULT '',
    SATVERDAIRE varchar(200) NOT NULL DEFAULT '',
    SATVERHESNO varchar(40) NOT NULL DEFAULT '',
    SATCALFLAG int NOT NULL DEFAULT 1,
    SATKARALISTEFLAG int NOT NULL DEFAULT 0,
    SATMUAFGUN int NOT NULL DEFAULT 0,
    SATHESAPGUN int NOT NULL DEFAULT 0,
    SATYAZADRNO int NOT NULL DEFAULT 0,
    SATFATADRNO int NOT NULL DEFAULT 0,
    SATIRSADRNO int NOT NULL DEFAULT 0,
    SATSTKSATISFIYNO varchar(40) NOT NULL DEFAULT '',
    SATLISFIYNO varchar(40) NOT NULL DEFAULT ''
)
GO

-- ADRESLER: addresses of a card. ADRMODUL = the module of the card (customer or prospect),
-- ADRKONU 1, ADRTIP 1, ADRKOD1 = card code, ADRITEMNO = address number (BASLIKTAN item).
CREATE TABLE ADRESLER (
    ADRMODUL int NOT NULL DEFAULT 0,
    ADRKONU int NOT NULL DEFAULT 0,
    ADRTIP int NOT NULL DEFAULT 0,
    ADRKOD1 varchar(40) NOT NULL DEFAULT '',
    ADRITEMNO int NOT NULL DEFAULT 0,
    ADRADRES1 varchar(200) NOT NULL DEFAULT '',
    ADRADRES2 varchar(200) NOT NULL DEFAULT '',
    ADRADRES3 varchar(200) NOT NULL DEFAULT '',
    ADRULKE varchar(200) NOT NULL DEFAULT '',
    ADRIL varchar(200) NOT NULL DEFAULT '',
    ADRILCE varchar(200) NOT NULL DEFAULT '',
    ADRTEL1 varchar(40) NOT NULL DEFAULT '',
    ADRTEL2 varchar(40) NOT NULL DEFAULT '',
    ADRTEL3 varchar(40) NOT NULL DEFAULT '',
    ADRPOSTAKOD varchar(40) NOT NULL DEFAULT '',
    ADREMAIL1 varchar(200) NOT NULL DEFAULT '',
    ADRYETKILI varchar(200) NOT NULL DEFAULT ''
)
GO

-- KIMLIKLER: identity data of a card, KIMMERNISNO (TC identity number) fills an empty tax no.
CREATE TABLE KIMLIKLER (
    KIMKOD varchar(40) NOT NULL DEFAULT '',
    KIMMERNISNO varchar(40) NOT NULL DEFAULT ''
)
GO

-- MUHKONTROL: terms stored for a card. With MUHKONTISLEM 7: item 2 = payment method text
-- (MUHKONTSTR), item 3 = delivery type id (MUHKONTINT). MUHKONTITEMNO is read with CInt.
CREATE TABLE MUHKONTROL (
    MUHKONTMODUL int NOT NULL DEFAULT 0,
    MUHKONTKOD varchar(40) NOT NULL DEFAULT '',
    MUHKONTISLEM int NOT NULL DEFAULT 0,
    MUHKONTITEMNO int NOT NULL DEFAULT 0,
    MUHKONTINT int NOT NULL DEFAULT 0,
    MUHKONTSTR varchar(200) NOT NULL DEFAULT ''
)
GO

-- RESIMLER: pictures of a card (item 1 = logo). RESIMDETAY holds the image bytes, it may be
-- NULL (no picture), which the reader treats as no picture.
CREATE TABLE RESIMLER (
    RESIMKOD varchar(40) NOT NULL DEFAULT '',
    RESIMMODUL int NOT NULL DEFAULT 0,
    RESIMITEMNO int NOT NULL DEFAULT 0,
    RESIMDETAY varbinary(max) NULL
)
GO

-- CARFIYAT: customer discount lists. CARFIYKOD = CARKART.CARLISFIYNO, CARFIYSTKTIP 2 = stock.
CREATE TABLE CARFIYAT (
    CARFIYKOD varchar(40) NOT NULL DEFAULT '',
    CARFIYSTKTIP int NOT NULL DEFAULT 0,
    CARFIYSTKKOD varchar(40) NOT NULL DEFAULT '',
    CARFIYISKYUZ1 numeric(28,9) NOT NULL DEFAULT 0,
    CARFIYISKYUZ2 numeric(28,9) NOT NULL DEFAULT 0,
    CARFIYISKYUZ3 numeric(28,9) NOT NULL DEFAULT 0,
    CARFIYISKYUZ4 numeric(28,9) NOT NULL DEFAULT 0,
    CARFIYISKYUZ5 numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- =============================================================================================
-- 1.3 Stock and services
-- =============================================================================================

-- STKKART: stock cards. STKOTOCIKFIY / STKOTOGIRFIY: default sales / purchase price type.
-- STKGENKDVNO = MasterName..KDVKISIM.KDVKISNO, assigned to an Integer without a null guard.
CREATE TABLE STKKART (
    STKKOD varchar(40) NOT NULL PRIMARY KEY,
    STKCINSI varchar(200) NOT NULL DEFAULT '',
    STKBIRIM varchar(40) NOT NULL DEFAULT '',
    STKOTOCIKFIY varchar(40) NOT NULL DEFAULT '',
    STKOTOGIRFIY varchar(40) NOT NULL DEFAULT '',
    STKGENKDVNO int NOT NULL DEFAULT 0,
    STKGRUPKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- STKBARKOD: barcodes of a stock.
CREATE TABLE STKBARKOD (
    STKBARKOD varchar(40) NOT NULL DEFAULT '',
    STKBARSTKKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- STKDETAY: other codes of a stock. STKDETTIP 1 = identical code, 2 = similar code,
-- STKDETSKOD = the stock code, STKDETBKOD = the other code.
CREATE TABLE STKDETAY (
    STKDETTIP int NOT NULL DEFAULT 0,
    STKDETSKOD varchar(40) NOT NULL DEFAULT '',
    STKDETBKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- STKFIYAT: price lists of a stock (STKFIYNO = list number). STKFIYKDVFLAG is read with
-- CInt(x) = 1 (1 = the price includes VAT), so int. STKFIYKDVNO = KDVKISIM.KDVKISNO.
CREATE TABLE STKFIYAT (
    STKFIYSTKKOD varchar(40) NOT NULL DEFAULT '',
    STKFIYNO int NOT NULL DEFAULT 0,
    STKFIYKDVFLAG int NOT NULL DEFAULT 0,
    STKFIYTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYDOVKOD varchar(40) NOT NULL DEFAULT '',
    STKFIYDOVTUR varchar(40) NOT NULL DEFAULT '',
    STKFIYISKYUZ1 numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYISKYUZ2 numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYISKYUZ3 numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYISKYUZ4 numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYISKYUZ5 numeric(28,9) NOT NULL DEFAULT 0,
    STKFIYKDVNO int NOT NULL DEFAULT 0
)
GO

-- STKHAR: stock movements, read for average / lowest / highest / last prices.
-- STKHARREFNO is the row id (tie-break of the last price). STKHARGCFLAG 1 = in (purchase),
-- 2 = out (sale). STKHARDOVKOD is the empty string for TL (compared with an empty parameter).
-- STKHARCARKOD (the customer or supplier of the movement) is for FrmStkSonFiyat, which lists
-- the last prices of a stock for a customer. STKHARDEPOKOD and STKHARMIKTAR (the depot and
-- quantity moved) give the stock's balance per depot (userStokBakiye): in minus out.
CREATE TABLE STKHAR (
    STKHARREFNO int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    STKHARSTKKOD varchar(40) NOT NULL DEFAULT '',
    STKHARCARKOD varchar(40) NOT NULL DEFAULT '',
    STKHARGCFLAG int NOT NULL DEFAULT 0,
    STKHARDEPOKOD varchar(40) NOT NULL DEFAULT '',
    STKHARMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    STKHARTAR datetime NOT NULL DEFAULT '19000101',
    STKHARFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    STKHARDOVFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    STKHARDOVKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- STKBIRIM: units offered in the unit combo of the line grid.
CREATE TABLE STKBIRIM (
    STKBIRIMKOD varchar(40) NOT NULL PRIMARY KEY
)
GO

-- STKOZELLIKLER: attributes defined on a stock card. STKBASLIK is the attribute heading
-- listed by FrmTeklif.Kurulum.vb, STKOZELLIK the attribute name used by FrmOzellik.vb, both exist.
CREATE TABLE STKOZELLIKLER (
    STKOZSTKKOD varchar(40) NOT NULL DEFAULT '',
    STKOZSIRANO int NOT NULL DEFAULT 0,
    STKBASLIK varchar(200) NOT NULL DEFAULT '',
    STKOZELLIK varchar(200) NOT NULL DEFAULT '',
    STKDEGER varchar(200) NOT NULL DEFAULT '',
    STKDEGER2 varchar(200) NOT NULL DEFAULT '',
    STKDEGER3 varchar(200) NOT NULL DEFAULT '',
    STKDEGER4 varchar(200) NOT NULL DEFAULT '',
    STKDEGER5 varchar(200) NOT NULL DEFAULT ''
)
GO

-- TSTKGENOZELLIK: general attribute groups and their values.
CREATE TABLE TSTKGENOZELLIK (
    STKGENOZBASLIK varchar(200) NOT NULL DEFAULT '',
    STKGENOZELLIK varchar(200) NOT NULL DEFAULT '',
    STKGENOZDEGER varchar(200) NOT NULL DEFAULT '',
    STKGENOZDEGER2 varchar(200) NOT NULL DEFAULT '',
    STKGENOZDEGER3 varchar(200) NOT NULL DEFAULT '',
    STKGENOZDEGER4 varchar(200) NOT NULL DEFAULT '',
    STKGENOZDEGER5 varchar(200) NOT NULL DEFAULT ''
)
GO

-- HIZMET: service cards. HIZGENKDVNO = KDVKISIM.KDVKISNO (assigned to an Integer).
-- HIZBRMFIYAT, HIZFIYTUTAR and HIZKATSAYI are converted to Decimal without a null guard.
-- HIZGENISK1-5 go into the line discount cells as they are.
CREATE TABLE HIZMET (
    HIZKOD varchar(40) NOT NULL PRIMARY KEY,
    HIZADI varchar(200) NOT NULL DEFAULT '',
    HIZBIRIM varchar(40) NOT NULL DEFAULT '',
    HIZFIYDOVKOD varchar(40) NOT NULL DEFAULT '',
    HIZFIYDOVTUR varchar(40) NOT NULL DEFAULT '',
    HIZGENISK1 numeric(28,9) NOT NULL DEFAULT 0,
    HIZGENISK2 numeric(28,9) NOT NULL DEFAULT 0,
    HIZGENISK3 numeric(28,9) NOT NULL DEFAULT 0,
    HIZGENISK4 numeric(28,9) NOT NULL DEFAULT 0,
    HIZGENISK5 numeric(28,9) NOT NULL DEFAULT 0,
    HIZGENKDVNO int NOT NULL DEFAULT 0,
    HIZBRMFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    HIZFIYTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    HIZKATSAYI numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- PARTI: lots. PARTIKAYPROG = the program that recorded it (PartiKayit enum),
-- PARTIKAYKOD = stock code, PARTIKOD = lot number.
CREATE TABLE PARTI (
    PARTIKAYPROG int NOT NULL DEFAULT 0,
    PARTIKAYKOD varchar(40) NOT NULL DEFAULT '',
    PARTIKOD varchar(40) NOT NULL DEFAULT ''
)
GO

-- EBATLAR: dimensions of a stock (EBATKONU 1, EBATSIRANO 1): EBATMIK1 width, 2 length,
-- 3 height, 4 volume, 5 weight, the values go into the line cells as they are.
CREATE TABLE EBATLAR (
    EBATMODUL int NOT NULL DEFAULT 0,
    EBATKONU int NOT NULL DEFAULT 0,
    EBATKOD varchar(40) NOT NULL DEFAULT '',
    EBATSIRANO int NOT NULL DEFAULT 0,
    EBATMIK1 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK2 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK3 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK4 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK5 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK6 numeric(28,9) NOT NULL DEFAULT 0,
    EBATMIK7 numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- DEPO: depots (warehouses). DEPADI is the name shown by the depot picker.
CREATE TABLE DEPO (
    DEPKOD varchar(40) NOT NULL PRIMARY KEY,
    DEPADI varchar(200) NOT NULL DEFAULT ''
)
GO

-- =============================================================================================
-- 1.4 Lookups and miscellaneous
-- =============================================================================================

-- BASLIKTAN: heading lookups. BASMODUL 2 / BASKONU 41 = address headings: BASITEMNO is the
-- address number (ADRESLER.ADRITEMNO, TEKFISFATADRTIP), shown as BASITEMNO-BASKOD.
CREATE TABLE BASLIKTAN (
    BASMODUL int NOT NULL,
    BASKONU int NOT NULL,
    BASITEMNO int NOT NULL,
    BASKOD varchar(200) NOT NULL DEFAULT '',
    PRIMARY KEY (BASMODUL, BASKONU, BASITEMNO)
)
GO

-- TTANODEME: payment terms offered in the payment combo, the text is stored in
-- TTEKFIS.TEKFISODEMESEKLI.
CREATE TABLE TTANODEME (
    ODEMEACIKLAMA varchar(200) NOT NULL PRIMARY KEY
)
GO

-- TSERVISHARPAR: parts used on a service, turned into quotation lines (FrmTeklif.Kurulum.vb).
-- SERHARPARID is the part row id. Quantity, price and amount are converted with CDec and
-- no null guard. SERHARPARDOVKOD and SERHARPARDOVKUR are nullable: the reader turns NULL into
-- an empty string and 0.
CREATE TABLE TSERVISHARPAR (
    SERHARPARID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SERHARPARKOD varchar(40) NOT NULL DEFAULT '',
    SERHARPARKODTIP int NOT NULL DEFAULT 0,
    SERHARPARCINS varchar(200) NOT NULL DEFAULT '',
    SERHARPARBIRIM varchar(40) NOT NULL DEFAULT '',
    SERHARPARMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    SERHARPARFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    SERHARPARTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    SERHARPARDOVKOD varchar(40) NULL,
    SERHARPARDOVKUR numeric(28,9) NULL
)
GO

-- TAMBARKART: carriers / depots of the delivery (FrmTanAmbar.vb keeps them).
CREATE TABLE TAMBARKART (
    AMBARKODU varchar(40) NOT NULL PRIMARY KEY,
    AMBARUNVANI varchar(200) NOT NULL DEFAULT '',
    AMBARYETKILI varchar(200) NOT NULL DEFAULT '',
    AMBARTEL varchar(40) NOT NULL DEFAULT ''
)
GO

-- =============================================================================================
-- 1.6 Tables of the other host applications (Uygulama modes other than the default):
-- customer cards (TBLCASABIT) and stock cards (TBLSTSABIT), read through dbo.TRK.
-- They belong to those applications, so their columns stay nullable (TTech lists units with
-- OLCU_BR1 IS NOT NULL).
-- =============================================================================================
CREATE TABLE TBLCASABIT (
    CARI_KOD varchar(40) NOT NULL PRIMARY KEY,
    CARI_ISIM varchar(200) NULL,
    CARI_ADRES varchar(200) NULL,
    CARI_IL varchar(200) NULL,
    CARI_ILCE varchar(200) NULL,
    VERGI_DAIRESI varchar(200) NULL,
    VERGI_NUMARASI varchar(40) NULL,
    CARI_TEL varchar(40) NULL,
    EMAIL varchar(200) NULL,
    ULKE_KODU varchar(40) NULL,
    POSTAKODU varchar(40) NULL
)
GO

CREATE TABLE TBLSTSABIT (
    STOK_KODU varchar(40) NOT NULL PRIMARY KEY,
    STOK_ADI varchar(200) NULL,
    OLCU_BR1 varchar(40) NULL,
    KDV_ORANI numeric(28,9) NULL
)
GO

-- =============================================================================================
-- Reference rows the program needs to start
-- =============================================================================================

-- Document counters: sales quotations (101), service quotations (125) and the sales orders
-- made from them (17), series 1.
-- With prefix TKL, number 1 and 6 digits the first sales quotation is TKL000001.
INSERT INTO EVRAKNO (EVRNOMODUL, EVRSIRANO, EVRONTAKI, EVRNO, EVRHANEBOY) VALUES
    (101, 1, 'TKL', 1, 6),
    (125, 1, 'SRV', 1, 6),
    (17, 1, 'SIP', 1, 6)
GO

-- Address headings (invoice address lookup): BASMODUL 2, BASKONU 41.
INSERT INTO BASLIKTAN (BASMODUL, BASKONU, BASITEMNO, BASKOD) VALUES
    (2, 41, 1, 'Merkez Adresi'),
    (2, 41, 2, 'Fatura Adresi'),
    (2, 41, 3, 'Sevk Adresi')
GO

-- Units.
INSERT INTO STKBIRIM (STKBIRIMKOD) VALUES
    ('ADET'),
    ('KG'),
    ('GR'),
    ('M'),
    ('M2'),
    ('M3'),
    ('LT'),
    ('PAKET'),
    ('KUTU'),
    ('TAKIM'),
    ('SAAT')
GO

-- Payment terms.
INSERT INTO TTANODEME (ODEMEACIKLAMA) VALUES
    ('Peşin'),
    ('Kredi Kartı'),
    ('Havale / EFT'),
    ('30 Gün Vadeli'),
    ('60 Gün Vadeli'),
    ('Çek')
GO

-- The default depot.
INSERT INTO DEPO (DEPKOD, DEPADI) VALUES
    ('MERKEZ', 'Merkez Depo')
GO
