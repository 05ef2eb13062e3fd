-- Ausgabebestätigung für die angehakten Ausgaben (@AusgabeAutoID: Komma-Liste) einer Person (@whereBedingung)
select isnull(pers.IDENT,'Freier Text: ' + ausg.VergebenAnText) as AusgegebenAn, BU.InvNr, BU.Titel, BU.Autor1 as Autor,
 ausg.AusgabeWann, ausg.VorlRueckgabeDatum, ausg.Anmerkung
from T_BU_AUSGABE ausg
inner join T_BU_INVENTAR BU on BU.ID = ausg.BuchID
left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')
where @whereBedingung and ',@AusgabeAutoID,' like '%,' + cast(ausg.AutoID as nvarchar(10)) + ',%'
order by ausg.AusgabeWann desc
