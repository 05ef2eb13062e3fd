-- Die in der Buchliste angehakten Bücher (@ids: Komma-Liste der IDs, leer wenn keines angehakt ist)
select BU.InvNr, BU.Titel, BU.Autor1 as Autor, BU.Verlag, BU.Erscheinungsjahr, BU.Kategorie, BU.Status, BU.Anzahl,
 bib.NAME as Bibliothek, lieg.wirtschaftskoerper + case when obj.bez is null then '' else ', ' + obj.bez end as StandortBez,
 BU.Standort as BuRKVID, bib.LIEGID as BibRKVID, bib.rechtegruppen
from T_BU_INVENTAR as BU
left join T_BU_BIBLIOTHEK bib on BU.BIBL_ID = bib.UID
left join t_liegenschaft as lieg on left(BU.Standort,6)=lieg.liegid
left join t_objekt as obj on left(BU.Standort,10)=obj.liegid + '-' + obj.objid
where ',@ids,' like '%,' + cast(BU.ID as nvarchar(10)) + ',%'
order by BU.InvNr
