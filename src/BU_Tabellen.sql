-- Büchermanagement: the plug-in's own tables (SQLite dialect of the SQL Server tables; GUID defaults stand in for newid()).
CREATE TABLE T_BU_BIBLIOTHEK (UID uniqueidentifier PRIMARY KEY NOT NULL DEFAULT (lower(hex(randomblob(4)))||'-'||lower(hex(randomblob(2)))||'-4'||substr(lower(hex(randomblob(2))),2)||'-'||substr('89ab',1+abs(random())%4,1)||substr(lower(hex(randomblob(2))),2)||'-'||lower(hex(randomblob(6)))),
 NAME nvarchar(100), LIEGID nvarchar(6), rechtegruppen nvarchar(255));
CREATE TABLE T_BU_INVENTAR (ID integer PRIMARY KEY AUTOINCREMENT, InvNr nvarchar(20), Nr int, FreieNr nvarchar(50), Titel nvarchar(255), untertitel nvarchar(255), bandnummer nvarchar(20),
 Autor1 nvarchar(150), Autor2 nvarchar(150), Herausgeber1 nvarchar(150), Herausgeber2 nvarchar(150), Verlag nvarchar(150), Auflage nvarchar(50), Erscheinungsjahr nvarchar(10), ISBN nvarchar(20),
 Typ nvarchar(50), Kategorie nvarchar(100), Status nvarchar(50), Beschlagwortung nvarchar(500), Bemerkung nvarchar(1000), OnlineLink nvarchar(500), Abteilung nvarchar(100),
 Standort nvarchar(50), RKV_ID nvarchar(50), OrgRaumBez nvarchar(100), KBez nvarchar(100), BIBL_ID uniqueidentifier, KostenID nvarchar(20), Preis numeric(10,2), Lieferfirma nvarchar(150),
 Kaufdatum datetime, Ankaufsdatum datetime, Anzahl int, AnzahlBelegexemplar int, AnzahlVerschenkt int, Entlehner nvarchar(150), verliehen bit DEFAULT 0,
 Verleihdatum datetime, VorrRueckgabe datetime, TatsRueckgabe datetime, del bit DEFAULT 0);
CREATE TABLE T_BU_AUSGABE (AutoUID uniqueidentifier NOT NULL UNIQUE DEFAULT (lower(hex(randomblob(4)))||'-'||lower(hex(randomblob(2)))||'-4'||substr(lower(hex(randomblob(2))),2)||'-'||substr('89ab',1+abs(random())%4,1)||substr(lower(hex(randomblob(2))),2)||'-'||lower(hex(randomblob(6)))),
 AutoID integer PRIMARY KEY AUTOINCREMENT, BuchID int, VergebenVon int, VergebenAnPNR nvarchar(50), VergebenAnText nvarchar(255), Anmerkung nvarchar(1000), AusgabeWann datetime,
 CRDAT datetime, CRUID int, Vergabetyp int, VorlRueckgabeDatum datetime);
CREATE TABLE T_BU_AUSGABE_HISTORIE (AutoUID uniqueidentifier NOT NULL UNIQUE DEFAULT (lower(hex(randomblob(4)))||'-'||lower(hex(randomblob(2)))||'-4'||substr(lower(hex(randomblob(2))),2)||'-'||substr('89ab',1+abs(random())%4,1)||substr(lower(hex(randomblob(2))),2)||'-'||lower(hex(randomblob(6)))),
 AutoID integer PRIMARY KEY AUTOINCREMENT, BuchID int, VergebenVon int, AnPNR nvarchar(50), AnFreierText nvarchar(255), Anmerkung nvarchar(1000), AusgabeWann datetime,
 CRDAT datetime, CRUID int, Art nvarchar(50) COLLATE NOCASE);
CREATE TABLE T_BU_INVENTAR_AKTION (AutoID integer PRIMARY KEY AUTOINCREMENT, BuchRefID int, Datum datetime, Aktion nvarchar(50), Person nvarchar(150), CRUID int, CRDAT datetime);
