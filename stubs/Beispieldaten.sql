-- Stand-in host: the host's tables and sample data (the host's database is not available). Load after src/BU_Tabellen.sql.
CREATE TABLE t_liegenschaft (liegid nvarchar(6) PRIMARY KEY, wirtschaftskoerper nvarchar(100));
CREATE TABLE t_objekt (liegid nvarchar(6), objid nvarchar(3), bez nvarchar(100), PRIMARY KEY (liegid, objid));
CREATE TABLE qrr_raum (RKV_ID nvarchar(50) PRIMARY KEY, tuersnr nvarchar(20) DEFAULT '', raumbuchnummer nvarchar(20) DEFAULT '', bez nvarchar(100));
CREATE TABLE T_FMS_Person (pnr nvarchar(20) PRIMARY KEY, IDENT nvarchar(150), NACHNAME nvarchar(100), VORNAME nvarchar(100), DVERNR int, VIRTUELL bit DEFAULT 0);
CREATE TABLE T_HOST_KOSTENSTELLE (KostenID nvarchar(20) PRIMARY KEY, Name nvarchar(100), Beschreibung nvarchar(255), BezLang nvarchar(150));
CREATE TABLE T_HOST_USER (ID integer PRIMARY KEY, Name nvarchar(100));
CREATE TABLE T_HOST_GROUP (ID int PRIMARY KEY, Name nvarchar(100));
CREATE TABLE T_HOST_USERGROUP (UserID int, GroupID int, PRIMARY KEY (UserID, GroupID));
CREATE TABLE T_HOST_SECPOLICY (UserID int, PolicyName nvarchar(100), ObjectID nvarchar(50), AllowRead bit, AllowWrite bit, GroupLevel int);
CREATE TABLE t_doc_ext (docid integer PRIMARY KEY AUTOINCREMENT, categoryid int, wid int, rkv_id nvarchar(100), filename nvarchar(255), data blob, crdat datetime);
CREATE TABLE T_HOST_DOC_CATEGORY (categoryid int PRIMARY KEY, name nvarchar(100), keyname nvarchar(100), secpolicy nvarchar(100));
CREATE TABLE T_HOST_DOC_WORD (categoryid int, wid int, name nvarchar(100), PRIMARY KEY (categoryid, wid));
CREATE TABLE T_HOST_SETTING (keyname nvarchar(200) PRIMARY KEY, value nvarchar(1000));
INSERT INTO t_liegenschaft VALUES ('100001','Amtshaus Linz'),('100002','Schulzentrum Wels'),('200001','Bezirkshaus Steyr'),('200002','Archiv Ried');
INSERT INTO t_objekt VALUES ('100001','001','Hauptgebäude'),('100001','002','Nebengebäude'),('100002','001','Schulgebäude'),('200001','001','Verwaltung'),('200002','001','Magazin');
INSERT INTO qrr_raum VALUES ('100001-001-001-0001','1.01','R101','Lesesaal'),('100001-001-001-0002','','R102','Büro Recht'),('100001-002-000-0001','','','Lager'),
 ('100002-001-001-0001','E.12','S12','Bibliothek'),('200001-001-002-0001','2.05','V205','Handbibliothek'),('200002-001-000-0001','K01','M01','Magazin');
INSERT INTO T_FMS_Person VALUES ('1001','Huber Anna','Huber','Anna',1,0),('1002','Maier Karl','Maier','Karl',1,0),('1003','Berger Eva','Berger','Eva',1,0),
 ('1004','Gruber Josef','Gruber','Josef',0,0),('1005','Leitner Maria','Leitner','Maria',1,0),('9001','Leihstelle Linz','Leihstelle','Linz',1,1);
INSERT INTO T_HOST_KOSTENSTELLE VALUES (4711,'Bibliothek','Fachbibliothek Linz','4711 Bibliothek'),(4712,'Schule','Schulzentrum Wels','4712 Schule'),(4800,'Archiv','Bezirksarchive','4800 Archiv');
INSERT INTO T_HOST_USER VALUES (1,'admin'),(2,'obfrau'),(3,'bibliothekar'),(4,'leihstelle');
INSERT INTO T_HOST_GROUP VALUES (1,'Administratoren'),(10,'Bibliothek Linz'),(11,'Bibliothek Wels'),(12,'Lehrkräfte Wels');
INSERT INTO T_HOST_USERGROUP VALUES (1,1),(2,11),(3,10);
INSERT INTO T_HOST_SECPOLICY VALUES (1,'Buechermanagement',NULL,1,1,100),(1,'Buechermanagement_EingabeAusgabe',NULL,1,1,100),
 (2,'Buechermanagement',NULL,1,1,500),(2,'Buechermanagement_EingabeAusgabe',NULL,1,1,500),(2,'Buechermanagement','100001',0,0,500),(2,'Buechermanagement','100001-002',1,1,500),
 (2,'Buechermanagement','100002',0,0,500),(2,'Buechermanagement','200002',0,0,500),
 (3,'Buechermanagement',NULL,1,1,600),(3,'Buechermanagement_EingabeAusgabe',NULL,1,1,600),(3,'Buechermanagement','100001',0,0,600),(3,'Buechermanagement','100002',0,0,600),
 (3,'Buechermanagement','200001',0,0,600),
 (4,'Buechermanagement',NULL,1,1,100),(4,'Buechermanagement_EingabeAusgabe',NULL,1,1,700);
INSERT INTO t_doc_ext VALUES (1,2085,10,'BNR-0002','BNR-0002.png',X'89504e470d0a1a0a0000000d494844520000000c000000100802000000ad030950000000264944415478da63a8b01121881880789586061e44a2a25f1f4e60453452443d878f744504110003e6da995a739ce20000000049454e44ae426082','2024-02-01 10:00:00');
INSERT INTO T_HOST_SETTING VALUES ('RKVView.Documents.UseDocServer','False'),('RKVView.Costumer','TORTERIO'),('RKVView.Web.URL','http://localhost/rkvview-web/');
INSERT INTO T_BU_BIBLIOTHEK VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301','Fachbibliothek Linz','100001','10;'),('6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01','Schulbibliothek Wels','100002','11;12;');
INSERT INTO T_BU_INVENTAR (ID,InvNr,Nr,FreieNr,Titel,untertitel,bandnummer,Autor1,Verlag,Erscheinungsjahr,ISBN,Typ,Kategorie,Status,OnlineLink,Abteilung,Standort,RKV_ID,OrgRaumBez,BIBL_ID,KostenID,Preis,Lieferfirma,Kaufdatum,Ankaufsdatum,Anzahl,AnzahlBelegexemplar,AnzahlVerschenkt,Entlehner,verliehen,Verleihdatum,VorrRueckgabe,TatsRueckgabe,del) VALUES
 (1,'BNR-0001',1,'R-17','Allgemeines Verwaltungsverfahrensgesetz',NULL,NULL,'Hengstschläger Johannes','Manz','2018','978-3-214-00001-1','Buch','Recht','gut','https://www.ris.bka.gv.at','Rechtsabteilung','100001-001','100001-001-001-0001',NULL,'3f2504e0-4f89-11d3-9a0c-0305e82c3301',4711,89.00,'Buchhandlung Thalia','2019-03-12 00:00:00','2019-03-12 00:00:00',1,0,0,'',0,NULL,NULL,NULL,0),
 (2,'BNR-0002',2,NULL,'Handbuch Bibliotheksverwaltung',NULL,NULL,'Schmid Gerda','Springer','2021','978-3-662-00002-2','Buch','Verwaltung','neu',NULL,NULL,'100001-002','100001-002-000-0001','Handapparat Direktion','3f2504e0-4f89-11d3-9a0c-0305e82c3301',4711,45.50,'Buchhandlung Thalia','2021-05-03 00:00:00','2024-02-01 00:00:00',5,1,0,'',0,NULL,NULL,NULL,0),
 (3,'BNR-0003',3,NULL,'Didaktik der Grundschule',NULL,NULL,'Wagner Petra','Beltz','2015','978-3-407-00003-3','Buch','Pädagogik','gut',NULL,NULL,'100002-001','100002-001-001-0001',NULL,'6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01',4712,32.90,'Veritas','2016-09-01 00:00:00',NULL,1,0,0,'Maier Karl',1,'2024-11-20 00:00:00','2024-12-20 00:00:00',NULL,0),
 (4,'BNR-0004',4,NULL,'Die kleine Hexe',NULL,NULL,'Preußler Otfried','Thienemann','2013','978-3-522-00004-4','Buch','Kinderbuch','gut',NULL,NULL,'100002-001','100002-001-001-0001',NULL,'6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01',4712,12.00,'Veritas','2017-01-10 00:00:00',NULL,1,0,2,'',0,NULL,NULL,NULL,0),
 (5,'BNR-0005',5,NULL,'Geschichte Oberösterreichs','1848 bis 1918','2','Hofer Franz','Trauner','2009','978-3-85499-005-5','Buch','Geschichte','gebraucht',NULL,NULL,'200001-001','200001-001-002-0001',NULL,NULL,4800,29.00,'Trauner','2010-04-20 00:00:00',NULL,1,0,0,'',0,NULL,NULL,NULL,0),
 (6,'BNR-0006',6,NULL,'Stadtchronik Ried 1900-2000',NULL,NULL,'Moser Hans','Eigenverlag','2001',NULL,'Buch','Geschichte','beschädigt',NULL,NULL,'200002-001','200002-001-000-0001',NULL,NULL,4800,NULL,NULL,NULL,NULL,1,0,0,'',0,NULL,NULL,NULL,0),
 (7,'BNR-0007',7,NULL,'Mietrecht kompakt',NULL,NULL,'Fuchs Martin','Linde','2012','978-3-7073-00007-7','Buch','Recht','veraltet',NULL,NULL,'100001-001','100001-001-001-0002',NULL,'3f2504e0-4f89-11d3-9a0c-0305e82c3301',4711,38.00,'Buchhandlung Thalia','2012-11-05 00:00:00',NULL,1,0,0,'',0,NULL,NULL,NULL,1),
 (8,'BNR-0008',8,NULL,'Elektrotechnik Grundlagen',NULL,NULL,'Bauer Stefan','Hanser','2019','978-3-446-00008-8','Buch','Technik','gut',NULL,NULL,'200001-001','200001-001-002-0001',NULL,'3f2504e0-4f89-11d3-9a0c-0305e82c3301',4711,54.00,'Hanser','2020-02-14 00:00:00',NULL,2,0,0,'',0,NULL,NULL,NULL,0),
 (9,'BNR-0009',9,NULL,'Kommentar zum Dienstrecht',NULL,NULL,'Eder Klaus','Manz','2020','978-3-214-00009-9','Buch','Recht','gut',NULL,'Personalabteilung','100001-001','100001-001-001-0002',NULL,'3f2504e0-4f89-11d3-9a0c-0305e82c3301',4711,120.00,'Manz','2020-06-30 00:00:00',NULL,1,0,0,'',0,NULL,NULL,'2024-10-30 00:00:00',0),
 (10,'BNR-0010',10,'Z-2023','Amtsblatt Jahrgang 2023',NULL,NULL,NULL,'Land Oberösterreich','2023',NULL,'Zeitschrift',NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,1,0,0,'',0,NULL,NULL,NULL,0);
INSERT INTO T_BU_AUSGABE VALUES ('c1a5e000-0000-4000-8000-000000000001',1,1,1,'1001;',NULL,'für Projekt','2024-09-02 09:15:00','2024-09-02 09:15:00',1,1,'2024-10-02 00:00:00'),
 ('c1a5e000-0000-4000-8000-000000000002',2,2,1,'1002;',NULL,'','2024-10-15 10:00:00','2024-10-15 10:00:00',1,1,NULL),
 ('c1a5e000-0000-4000-8000-000000000003',3,2,1,NULL,'Gemeinde Leonding','Ausstellung','2024-11-04 14:30:00','2024-11-04 14:30:00',1,1,'2025-01-31 00:00:00'),
 ('c1a5e000-0000-4000-8000-000000000004',4,8,1,'1004;',NULL,'','2023-05-10 08:00:00','2023-05-10 08:00:00',1,1,NULL),
 ('c1a5e000-0000-4000-8000-000000000005',5,6,3,'1001;',NULL,'','2024-12-02 11:00:00','2024-12-02 11:00:00',3,1,'2025-01-15 00:00:00');
INSERT INTO T_BU_AUSGABE_HISTORIE VALUES ('d1a5e000-0000-4000-8000-000000000001',1,2,1,NULL,'Buchankauf/Belegexemplar Anzahl:1','','2024-02-01 10:00:00','2024-02-01 10:00:00',1,'Ankauf'),
 ('d1a5e000-0000-4000-8000-000000000002',2,4,1,'1003;',NULL,'Anzahl: 1 Abschiedsgeschenk','2024-06-28 12:00:00','2024-06-28 12:00:00',1,'Schenkung'),
 ('d1a5e000-0000-4000-8000-000000000003',3,9,1,'1005;',NULL,'','2024-08-01 08:30:00','2024-08-01 08:30:00',1,'Verleihung'),
 ('d1a5e000-0000-4000-8000-000000000004',4,1,1,'1001;',NULL,'für Projekt','2024-09-02 09:15:00','2024-09-02 09:15:00',1,'Verleihung'),
 ('d1a5e000-0000-4000-8000-000000000005',5,4,2,NULL,'Volksschule Wels','Anzahl: 1 ','2024-09-10 09:00:00','2024-09-10 09:00:00',2,'Schenkung'),
 ('d1a5e000-0000-4000-8000-000000000006',6,2,1,'1002;',NULL,'','2024-10-15 10:00:00','2024-10-15 10:00:00',1,'Verleihung'),
 ('d1a5e000-0000-4000-8000-000000000007',7,9,1,'1005;',NULL,'','2024-10-30 16:00:00','2024-10-30 16:00:00',1,'Rückgabe'),
 ('d1a5e000-0000-4000-8000-000000000008',8,2,1,NULL,'Gemeinde Leonding','Ausstellung','2024-11-04 14:30:00','2024-11-04 14:30:00',1,'Verleihung'),
 ('d1a5e000-0000-4000-8000-000000000009',9,5,1,'1002;',NULL,'Anzahl: 1 ','2024-11-12 10:00:00','2024-11-12 10:00:00',1,'Verkauf'),
 ('d1a5e000-0000-4000-8000-000000000010',10,6,3,'1001;',NULL,'','2024-12-02 11:00:00','2024-12-02 11:00:00',3,'Verleihung'),
 ('d1a5e000-0000-4000-8000-000000000011',11,8,1,'1004;',NULL,'','2023-05-10 08:00:00','2023-05-10 08:00:00',1,'Verleihung');
INSERT INTO T_BU_INVENTAR_AKTION VALUES (1,9,'2024-08-01 00:00:00','Verleihen','Leitner Maria',1,'2024-08-01 08:30:00'),(2,9,'2024-08-01 00:00:00','Rückgabe','Leitner Maria',1,'2024-10-30 16:00:00'),
 (3,3,'2024-11-20 00:00:00','Verleihen','Maier Karl',2,'2024-11-20 09:00:00');
