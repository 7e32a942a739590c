-- IXBSIRKET, what converting a quotation writes besides the order itself (SIPFIS, SIPHAR and
-- TSTKHAROZELLIK are in IXBSIRKET.sql): the order balances kept by Mizan.Siparis and the purchase
-- requisitions written by ManegeSatinalma.CreateTalep (the Obredex stand-in). Same DDL subset as
-- IXBSIRKET.sql.

-- SIPMIZAN: ordered quantity and net amount (sums of SIPHARMIKTAR and SIPHARNETTUTAR) of each
-- stock in each depot, per order type (SIPFISTIPI). Mizan.Siparis recomputes the rows of the
-- stocks on an order from all order lines.
CREATE TABLE SIPMIZAN (
    SIPMIZTIPI int NOT NULL,
    SIPMIZSTKKOD varchar(40) NOT NULL,
    SIPMIZDEPOKOD varchar(40) NOT NULL,
    SIPMIZMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    SIPMIZTUTAR numeric(28,9) NOT NULL DEFAULT 0,
    PRIMARY KEY (SIPMIZTIPI, SIPMIZSTKKOD, SIPMIZDEPOKOD)
)
GO

-- TALEP: purchase requisition lines, the properties of the model ModelSatinalmaGrup.TALEP.
-- TALID is the line id, TALNO the requisition number the lines of one CreateTalep call share
-- (the highest so far plus one). TALKAYNAK / TALKAYNAKID: module and id of the source record
-- (101 and TEKFISID for a sales quotation). TALONCAR*: the supplier offer chosen on the line.
CREATE TABLE TALEP (
    TALID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TALNO int NOT NULL DEFAULT 0,
    TALTAR datetime NOT NULL DEFAULT '19000101',
    TALTALEPTAR datetime NOT NULL DEFAULT '19000101',
    TALTALEPEDEN varchar(40) NOT NULL DEFAULT '',
    TALBIRIMAMIRI varchar(40) NOT NULL DEFAULT '',
    TALKODTIP int NOT NULL DEFAULT 0,
    TALSTKKOD varchar(40) NOT NULL DEFAULT '',
    TALSTKCINS varchar(200) NOT NULL DEFAULT '',
    TALSTKBRM varchar(40) NOT NULL DEFAULT '',
    TALMIKTAR numeric(28,9) NOT NULL DEFAULT 0,
    TALMIKTAR2 numeric(28,9) NOT NULL DEFAULT 0,
    TALDEPO varchar(40) NOT NULL DEFAULT '',
    TALFIYAT numeric(28,9) NOT NULL DEFAULT 0,
    TALDOVTUR varchar(40) NOT NULL DEFAULT '',
    TALACIKLAMA varchar(200) NOT NULL DEFAULT '',
    TALKAYNAK int NOT NULL DEFAULT 0,
    TALKAYNAKID int NOT NULL DEFAULT 0,
    TALONCARKOD varchar(40) NOT NULL DEFAULT '',
    TALONCARUNVAN varchar(200) NOT NULL DEFAULT '',
    TALONCARTIP varchar(40) NOT NULL DEFAULT ''
)
GO
