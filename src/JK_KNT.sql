-- The program's own tables: SGT_DodajKontrahenta pairs an outside customer id (JK_KNT_ODB) with
-- the id the host gave the customer (JK_KNT_WYS), row by row.
CREATE TABLE JK_KNT_ODB (KNT_ODB_ID INT NOT NULL PRIMARY KEY, KNT_ODB_KNTID INT);
CREATE TABLE JK_KNT_WYS (KNT_WYS_ID INT NOT NULL PRIMARY KEY, KNT_WYS_KNTID INT);
