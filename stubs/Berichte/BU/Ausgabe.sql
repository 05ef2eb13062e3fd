-- Ausgabebestätigung nach einer Ausgabe: das Buch (@BuchID) an die Person (@PersNr, in Hochkommas)
select pers.IDENT as Person, pers.pnr as PersNr, BU.InvNr, BU.Titel, BU.Autor1 as Autor,
 ausg.AusgabeWann, ausg.VorlRueckgabeDatum, ausg.Anmerkung
from T_BU_AUSGABE ausg
inner join T_BU_INVENTAR BU on BU.ID = ausg.BuchID
left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')
where ausg.BuchID = @BuchID and replace(ausg.VergebenAnPNR,';','') = @PersNr
order by ausg.AusgabeWann desc, ausg.AutoID desc
