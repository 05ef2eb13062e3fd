-- QR-Code-Etiketten der angehakten Bücher (@ids); die Spalte InvQR füllt der Plug-in
select BU.InvNr as invnr, BU.Titel, BU.Standort, bib.NAME as Bibliothek
from T_BU_INVENTAR BU
left join T_BU_BIBLIOTHEK bib on BU.BIBL_ID = bib.UID
where ',@ids,' like '%,' + cast(BU.ID as nvarchar(10)) + ',%'
order by BU.InvNr
