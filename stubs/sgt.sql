-- Stand-in for the host's database (SQLite, read through the SQL Server stand-in): the tables that
-- JK_SGT_Email reads and the host stand-in writes, with a few sample rows.
CREATE TABLE kh__Kontrahent (kh_Id INTEGER PRIMARY KEY, kh_Symbol TEXT, kh_Typ INTEGER, kh_REGON TEXT, kh_NIP TEXT, kh_Telefon TEXT, kh_Email TEXT);
CREATE TABLE adr__Ewid (adr_Id INTEGER PRIMARY KEY, adr_IdObiektu INTEGER, adr_TypAdresu INTEGER, adr_Nazwa TEXT, adr_NazwaPelna TEXT, adr_Miejscowosc TEXT, adr_Ulica TEXT, adr_Kod TEXT);
CREATE TABLE tw__Towar (tw_Id INTEGER PRIMARY KEY, tw_Symbol TEXT, tw_Nazwa TEXT);
CREATE TABLE em__Email (em_Id INTEGER PRIMARY KEY, em_Subject TEXT, em_From TEXT, em_To TEXT, em_Date DATETIME, em_Received DATETIME,
    em_DeleteStat INTEGER NOT NULL DEFAULT 0, em_CustomerId INTEGER, em_Source TEXT);

INSERT INTO kh__Kontrahent (kh_Id, kh_Symbol) VALUES (1, 'KH01'), (2, 'KH02'), (3, 'KH03');
INSERT INTO adr__Ewid (adr_Id, adr_IdObiektu, adr_TypAdresu, adr_Nazwa, adr_Miejscowosc, adr_Ulica, adr_Kod) VALUES
    (10, 1, 2, 'Firma Pierwsza - magazyn', 'Kraków', 'Składowa 2', '30-001'),
    (11, 1, 1, 'Firma Pierwsza', 'Kraków', 'Długa 1', '30-001'),
    (12, 2, 1, 'Firma Druga', 'Łódź', 'Piotrkowska 10', '90-001'),
    (13, 3, 1, 'Firma Trzecia', 'Gdańsk', 'Morska 3', '80-001');

INSERT INTO em__Email (em_Id, em_Subject, em_From, em_To, em_Date, em_Received, em_DeleteStat, em_CustomerId, em_Source) VALUES
    (1, 'Zamówienie - Marek', 'anna@example.com', 'biuro@example.com', '2026-11-02 09:00:00', '2026-11-02 09:01:00', 0, NULL,
     'Return-Path: <anna@example.com>' || char(13, 10) || 'From: Anna Nowak <anna@example.com>' || char(13, 10) || 'To: biuro@example.com' || char(13, 10, 13, 10) ||
     'Dzień dobry,' || char(13, 10) || 'Marek KH01 - zamówienie' || char(13, 10) || 'Pozdrawiam' || char(13, 10)),
    (2, 'Marek - formularz', 'piotr@example.com', 'biuro@example.com', '2026-11-04 10:00:00', '2026-11-04 10:01:00', 0, NULL,
     'From: Piotr Wiśniewski <piotr@example.com>' || char(13, 10, 13, 10) ||
     'Klient: Marek <a href="https://example.com/klient/KH02">KH02</a>' || char(13, 10)),
    (3, 'Zapytanie Marek', 'jan@example.com', 'biuro@example.com', '2026-11-03 11:00:00', '2026-11-03 11:01:00', 0, NULL,
     'From: Jan Kowalski KH03 <jan@example.com>' || char(13, 10, 13, 10) || 'Proszę o ofertę.' || char(13, 10)),
    (4, 'Marek - nieznany', 'ewa@example.com', 'biuro@example.com', '2026-11-05 12:00:00', '2026-11-05 12:01:00', 0, NULL,
     'From: Ewa Zielińska <ewa@example.com>' || char(13, 10, 13, 10) || 'Marek XX99' || char(13, 10)),
    (5, 'Newsletter', 'news@example.com', 'biuro@example.com', '2026-11-01 08:00:00', '2026-11-01 08:01:00', 0, NULL,
     'From: Sklep <news@example.com>' || char(13, 10, 13, 10) || 'Nowości tygodnia.' || char(13, 10)),
    (6, 'Marek - usunięta', 'anna@example.com', 'biuro@example.com', '2026-11-06 13:00:00', '2026-11-06 13:01:00', 1, NULL,
     'From: Anna Nowak <anna@example.com>' || char(13, 10, 13, 10) || 'Marek KH01' || char(13, 10)),
    (7, 'Marek - powiązana', 'piotr@example.com', 'biuro@example.com', '2026-11-07 14:00:00', '2026-11-07 14:01:00', 0, 12,
     'From: Piotr Wiśniewski <piotr@example.com>' || char(13, 10, 13, 10) || 'Marek KH02' || char(13, 10));
