-- IXBSIRKET, report designs: the designs FrmListDizaynTip (the Obredex stand-in) offers for a
-- design type DIZTIP (the module number followed by 01: 10101 sales quotation, 12501 service
-- quotation). Same DDL subset as IXBSIRKET.sql.
CREATE TABLE TDIZAYN (
    DIZID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DIZTIP int NOT NULL DEFAULT 0,
    DIZADI varchar(200) NOT NULL DEFAULT ''
)
GO

INSERT INTO TDIZAYN (DIZTIP, DIZADI) VALUES
    (10101, 'Satış Teklifi'),
    (12501, 'Servis Teklifi')
GO
