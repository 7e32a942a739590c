-- IXBMASTER: the master database of IxbeTix (SQL Server schema).
-- The program reaches these tables as MasterName..TABLE (MasterName comes from the settings).
-- The SQL Server stand-in (stubs/SqlServer) runs this file when its database is empty.
-- Allowed here: CREATE TABLE, INSERT INTO .. VALUES, comments that start with two dashes,
-- and batches separated by lines holding only GO.

-- KDVKISIM: VAT rate sections. KDVKISNO is what STKKART.STKGENKDVNO, HIZMET.HIZGENKDVNO and
-- STKFIYAT.STKFIYKDVNO hold. It is read as
--   ISNULL((SELECT KDVKISORAN FROM MasterName..KDVKISIM WHERE KDVKISNO=STKGENKDVNO),0)
-- (FrmTeklif.Metodlar.vb, FrmTeklif.FiyatGetir.vb) and by Genel.GetKdvOran. The subquery has no TOP, so
-- KDVKISNO is the primary key. KDVKISORAN is a percentage (20 = 20 percent).
CREATE TABLE KDVKISIM (
    KDVKISNO int NOT NULL PRIMARY KEY,
    KDVKISORAN numeric(28,9) NOT NULL DEFAULT 0
)
GO

-- TKULDEPARTMAN: departments. The salesperson filter (FrmTeklif.Olay.vb, FrmTeklifKalList.vb)
-- joins it by name: WHERE DEPADI = T1.KULDEPARTMAN, so DEPADI is the key.
-- DEPESSEVGORFLAG is an int flag: 1 = users of the same level in this department see each
-- other (compared with ISNULL(..,0) = 1).
CREATE TABLE TKULDEPARTMAN (
    DEPADI varchar(200) NOT NULL PRIMARY KEY,
    DEPESSEVGORFLAG int NOT NULL DEFAULT 0
)
GO

-- TKULDETAY: users. KULKOD is compared with TTEKFIS.TEKFISSATKOD (COLLATE Turkish_CI_AS),
-- KULDEPARTMAN holds TKULDEPARTMAN.DEPADI, KULSEVNO is the level (compared with > and =),
-- KULYONETICI is an int flag read as KULYONETICI <> 1 (1 = manager), KULYETKIKOD is the
-- permission profile code passed to the permission checks.
CREATE TABLE TKULDETAY (
    KULKOD varchar(40) NOT NULL PRIMARY KEY,
    KULADI varchar(200) NOT NULL DEFAULT '',
    KULDEPARTMAN varchar(200) NOT NULL DEFAULT '',
    KULSEVNO int NOT NULL DEFAULT 0,
    KULYETKIKOD varchar(40) NOT NULL DEFAULT '',
    KULYONETICI int NOT NULL DEFAULT 0
)
GO

-- Reference rows ------------------------------------------------------------------------------

-- VAT rates in force in Turkey: 0, 1, 10 and 20 percent.
INSERT INTO KDVKISIM (KDVKISNO, KDVKISORAN) VALUES
    (1, 0),
    (2, 1),
    (3, 10),
    (4, 20)
GO

INSERT INTO TKULDEPARTMAN (DEPADI, DEPESSEVGORFLAG) VALUES
    ('GENEL', 0)
GO

-- The user named in the settings (sign-in is not rebuilt): ADMIN, a manager of level 1.
INSERT INTO TKULDETAY (KULKOD, KULADI, KULDEPARTMAN, KULSEVNO, KULYETKIKOD, KULYONETICI) VALUES
    ('ADMIN', 'Yönetici', 'GENEL', 1, 'ADMIN', 1)
GO
