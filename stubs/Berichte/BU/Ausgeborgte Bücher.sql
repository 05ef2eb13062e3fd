-- Alle derzeit ausgegebenen Bücher
select BU.InvNr, BU.Titel, isnull(pers.IDENT,'Freier Text: ' + ausg.VergebenAnText) as AusgegebenAn,
 ausg.AusgabeWann, ausg.VorlRueckgabeDatum, ausg.Anmerkung, bib.NAME as Bibliothek,
 BU.Standort as BuRKVID, bib.LIEGID as BibRKVID, bib.rechtegruppen
from T_BU_AUSGABE ausg
inner join T_BU_INVENTAR BU on BU.ID = ausg.BuchID
left join T_BU_BIBLIOTHEK bib on BU.BIBL_ID = bib.UID
left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')
where isnull(BU.del,0)=0
order by ausg.AusgabeWann desc, BU.Titel
