-- Anzahl der Verleihungen je Buch laut Historie
select BU.InvNr, BU.Titel, count(his.AutoID) as AnzahlAusgeborgt, max(his.AusgabeWann) as ZuletztAusgeborgt,
 BU.Standort as BuRKVID, bib.LIEGID as BibRKVID, bib.rechtegruppen
from T_BU_INVENTAR BU
left join T_BU_AUSGABE_HISTORIE his on his.BuchID = BU.ID and his.Art = 'Verleihung'
left join T_BU_BIBLIOTHEK bib on BU.BIBL_ID = bib.UID
where isnull(BU.del,0)=0
group by BU.ID, BU.InvNr, BU.Titel, BU.Standort, bib.LIEGID, bib.rechtegruppen
order by count(his.AutoID) desc, BU.InvNr
