-- Ausgegebene und geschenkte Bücher einer Person (@whereBedingung auf T_BU_AUSGABE, @whereBedingungHis auf die Historie)
select isnull(pers.IDENT,'Freier Text: ' + ausg.VergebenAnText) as AusgegebenAn, BU.InvNr, BU.Titel,
 case when ausg.Vergabetyp=1 then 'Verleihung' when ausg.Vergabetyp=2 then 'Verkauf' when ausg.Vergabetyp=3 then 'Schenkung' end as Vergabe,
 ausg.AusgabeWann, ausg.VorlRueckgabeDatum, ausg.Anmerkung
from T_BU_AUSGABE ausg
inner join T_BU_INVENTAR BU on BU.ID = ausg.BuchID
left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')
where @whereBedingung and isnull(BU.del,0)=0
union all
select isnull(pers.IDENT,'Freier Text: ' + his.AnFreierText), BU.InvNr, BU.Titel, his.Art, his.AusgabeWann, NULL, his.Anmerkung
from T_BU_AUSGABE_HISTORIE his
inner join T_BU_INVENTAR BU on BU.ID = his.BuchID
left join T_FMS_Person pers on pers.pnr = replace(his.AnPNR,';','')
where @whereBedingungHis and his.Art = 'Schenkung' and isnull(BU.del,0)=0
order by AusgabeWann desc
