-- IXBSIRKET, the tables of the members the quotation form reaches in the maker's library (the
-- Obredex stand-in writes and reads them). Same DDL subset as IXBSIRKET.sql.

-- TDETAYTAN: the user-defined extra fields of a module's records (userDetayTan): field number
-- DTNSIRANO and its caption.
CREATE TABLE TDETAYTAN (
    DTNMODUL int NOT NULL,
    DTNSIRANO int NOT NULL,
    DTNBASLIK varchar(100) NOT NULL DEFAULT '',
    PRIMARY KEY (DTNMODUL, DTNSIRANO)
)
GO

-- TDETAYDEGER: the values of those fields for one record (DTDREFNO = TEKFISID for quotations,
-- DTDKOD a record code where the record has one). DTDTIP: the kind of record the caller names
-- (the quotation save passes 1). A field left empty has no row.
CREATE TABLE TDETAYDEGER (
    DTDMODUL int NOT NULL DEFAULT 0,
    DTDREFNO int NOT NULL DEFAULT 0,
    DTDKOD varchar(40) NOT NULL DEFAULT '',
    DTDTIP int NOT NULL DEFAULT 0,
    DTDSIRANO int NOT NULL DEFAULT 0,
    DTDDEGER varchar(max) NOT NULL DEFAULT ''
)
GO
