-- Historie eines Buches (@BuchAutoID)
select BU.InvNr, BU.Titel, his.Art, isnull(pers.IDENT,his.AnFreierText) as Person, his.AusgabeWann, his.Anmerkung
from T_BU_AUSGABE_HISTORIE his
inner join T_BU_INVENTAR BU on BU.ID = his.BuchID
left join T_FMS_Person pers on pers.pnr = replace(his.AnPNR,';','')
where his.BuchID = @BuchAutoID
order by his.AusgabeWann desc, his.AutoID desc
