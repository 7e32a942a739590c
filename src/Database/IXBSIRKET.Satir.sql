-- IXBSIRKET, what the quotation lines read besides the stock card itself (STKKART and the other
-- stock tables are in IXBSIRKET.sql): the stock's second and third units with their factors, used
-- by Calculate.Hesapla.MiktarConvert (the Obredex stand-in). Same DDL subset as IXBSIRKET.sql.

-- STKKARTBIRIM: one row per stock. STKBRMCARPAN2 / STKBRMCARPAN3 = how many of the second (m²)
-- or third unit one main unit makes; 0 means the stock has no such unit.
CREATE TABLE STKKARTBIRIM (
    STKBRMSTKKOD varchar(40) NOT NULL PRIMARY KEY,
    STKBIRIM2 varchar(40) NOT NULL DEFAULT '',
    STKBRMCARPAN2 numeric(28,9) NOT NULL DEFAULT 0,
    STKBIRIM3 varchar(40) NOT NULL DEFAULT '',
    STKBRMCARPAN3 numeric(28,9) NOT NULL DEFAULT 0
)
GO
