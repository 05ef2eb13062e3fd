' Static data-access methods for a book inventory. Each method builds a SQL string or fills a
' BLL.InsertUpateManager and runs it against the ISHDataSource it is given, and the class holds no
' state of its own. Stock rows live in t_bu_inventar and open handouts in T_BU_AUSGABE, while
' BuecherAdd, BuchAusgabe and BuchRueckgabe also append a row to T_BU_AUSGABE_HISTORIE through
' InsertBuchHistorie. The read queries join T_FMS_Person on the stored personnel number with
' semicolons removed, and union in history rows whose art is 'schenkung'. Every method catches its
' own exceptions, logs them through ISH.LogHandler.ShowError and returns False, 0 or Nothing.
Imports GarlaRen.Enumerations
Imports ISH
Imports ISH.XMLStructure
Public Class DBLayer


    ''' <summary>
    ''' Writes Status into verliehen for one row and returns True once the statement has run. It
    ''' returns False only if the data source throws.
    ''' </summary>
    Public Shared Function BuchVerleihenRueckgabe(ds As ISHDataSource, BuchID As Integer, Status As Integer) As Boolean
        Try
            Dim SQL As String = "update t_bu_inventar set verliehen=" & Status & vbCrLf
            ' Status 1 changes only verliehen. Status 0 also blanks entlehner and sets
            ' Verleihdatum to NULL. Any other value matches neither branch and writes only
            ' verliehen.
            If Status = 1 Then
            ElseIf Status = 0 Then
                SQL += ",entlehner = '', Verleihdatum= NULL" & vbCrLf
            End If
            ' Each fragment ends in vbCrLf, which separates the clauses. Status 0 and BuchID 7
            ' give "set verliehen=0 ,entlehner = '', Verleihdatum= NULL where id=7".
            SQL += "where id=" & BuchID & vbCrLf
            ds.ExcecuteNonQuery(SQL)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Setzen auf Status Verliehen " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies one inventory row into a new row with an insert-select. All listed columns are copied
    ''' unchanged except three: InvNr, Nr and Anzahl, which is fixed at 1. If no row has id BuchID,
    ''' the select yields nothing and the method still returns True.
    ''' </summary>
    Public Shared Function BuchEinfuegenKopieren(ds As ISHDataSource, tNewID As Integer, BuchID As Integer) As Boolean

        Try
            Dim SQL As String = ""
            SQL += "insert into t_bu_inventar (RKV_ID,Standort,OrgRaumBez,KBez,InvNr,Nr,Titel,Auflage,Autor1,Autor2,Bemerkung," & vbCrLf
            SQL += "Beschlagwortung,Preis,Entlehner,Erscheinungsjahr,Herausgeber1,Herausgeber2,ISBN,Typ,Lieferfirma,Kaufdatum,[Status],Kategorie,Verlag,kostenid,Anzahl,bibl_id)" & vbCrLf
            ' Format pads the new number to at least four digits. With tNewID 42, InvNr becomes
            ' 'BNR-0042' and Nr becomes '42'. With 12345, InvNr becomes 'BNR-12345', with no
            ' truncation.
            SQL += "  (select RKV_ID,Standort,OrgRaumBez,KBez,'BNR-" & Format(tNewID, "0000") & "','" & tNewID & "',Titel,Auflage,Autor1,Autor2,Bemerkung," & vbCrLf
            SQL += "Beschlagwortung,Preis,Entlehner,Erscheinungsjahr,Herausgeber1,Herausgeber2,ISBN,Typ,Lieferfirma,Kaufdatum,[Status],Kategorie,Verlag,kostenid,1,bibl_id from t_bu_inventar where id=" & BuchID & ")" & vbCrLf
            ' The insert runs through RunQuery, and its returned table is discarded.
            ds.RunQuery(SQL)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Einfügen vom einem Datensatz" & ex.Message, ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns one more than the largest Nr. If the query throws, the error is logged and the
    ''' function falls through to the Integer default of 0.
    ''' </summary>
    Public Shared Function GetNextInventarnummer(ds As ISHDataSource) As Integer

        Try
            Dim Nummer As Object = ds.GetValue("SELECT MAX(Nr) FROM T_BU_INVENTAR")
            ' An empty table gives NULL, which is replaced by 1 and then incremented, so the first
            ' number handed out is 2.
            If Nummer Is Nothing OrElse IsDBNull(Nummer) Then Nummer = 1
            ' Val also parses a Nr that the driver returns as text. '42' becomes 42, and the
            ' method returns 43.
            Nummer = Val(Nummer) + 1
            Return CInt(Nummer)

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen der nächsten Nummer" & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Appends one action row for a book. The caller supplies the date, action and person. The
    ''' creating user and the creation time come from the current session and the clock.
    ''' </summary>
    Public Shared Function InsertBuchAktion(ds As ISHDataSource, BuchRefID As Integer, Datum As Date, Aktion As String, Person As String) As Boolean

        Try
            Dim imInsert As New BLL.InsertUpateManager(ds, "T_BU_INVENTAR_AKTION")
            imInsert.AddDataParameter("buchrefid", BuchRefID)
            imInsert.AddDataParameter("datum", Datum)
            imInsert.AddDataParameter("aktion", Aktion)
            imInsert.AddDataParameter("Person", Person)
            imInsert.AddDataParameter("cruid", LROOESecurityProvider.CurrentUser.ID)
            imInsert.AddDataParameter("crdat", Now())
            imInsert.PerformInsert()
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Einfügen einer Aktion " & ex.Message, ex)
            Return False
        End Try
    End Function

    Public Shared Function RueckgabedatumRuecksetzen(ds As ISHDataSource, BuchID As Integer) As Boolean

        Try
            ' Clears the actual return date of one row to NULL. A missing id updates nothing and
            ' still returns True.
            Dim SQL As String = "update t_bu_inventar set TatsRueckgabe =  null where id=" & BuchID
            ds.ExcecuteNonQuery(SQL)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Setzen auf Status Verliehen " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Formatting with InvariantCulture keeps the digits, dot separators and 24-hour clock fixed.
    ''' The seconds are kept in the text, so the stored value keeps the full time of day.
    ''' </summary>
    Public Shared Function SetRueckgabedatum(ds As ISHDataSource, BuchID As Integer, Rueckgabedatum As Date) As Boolean

        Try
            ' Style 104 reads the text as dd.mm.yyyy, so the Date is written in that day-month
            ' order whatever the user's culture.
            Dim SQL As String = "update t_bu_inventar set TatsRueckgabe =convert(datetime,'" & Rueckgabedatum.ToString("dd.MM.yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "',104) where id=" & BuchID
            ds.ExcecuteNonQuery(SQL)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Setzen des Rückgabedatums " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Uses the same invariant dd.MM.yyyy HH:mm:ss text and style 104 conversion as
    ''' SetRueckgabedatum, but writes to Verleihdatum.
    ''' </summary>
    Public Shared Function SetVerleihdatum(ds As ISHDataSource, BuchID As Integer, Verleihdatum As Date) As Boolean

        Try
            Dim SQL As String = "update t_bu_inventar set Verleihdatum =convert(datetime,'" & Verleihdatum.ToString("dd.MM.yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "',104) where id=" & BuchID
            ds.ExcecuteNonQuery(SQL)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Setzen des Verleihdatums " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the inventory row together with two computed columns. countVergeben counts the open
    ''' T_BU_AUSGABE rows for the book, and countFreieBuecher is anzahl minus that count. For
    ''' example, anzahl 5 with two open handouts gives 2 and 3. An unknown id returns an empty
    ''' table.
    ''' </summary>
    Public Shared Function GetBuchDetaildaten(ds As ISHDataSource, BuchAutoID As Integer) As DataTable
        Try
            Dim SQL As String = "select bu.*" & vbCrLf
            SQL += ",(select count(*) from T_BU_AUSGABE aus where aus.BuchID=bu.id) As countVergeben" & vbCrLf
            ' If anzahl is NULL, the difference is NULL, and isnull turns it into 0 instead of a
            ' negative count.
            SQL += ",isnull(bu.anzahl - (select count(*) from T_BU_AUSGABE aus where aus.BuchID=bu.id),0) As countFreieBuecher" & vbCrLf
            SQL += "From t_bu_inventar  bu" & vbCrLf
            SQL += "where bu.id=" & BuchAutoID & vbCrLf

            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Laden der Buchdetaildaten " & ex.Message, ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads the current counts, adds AnzahlNeueBuecher and writes the totals back in a separate
    ''' statement, then logs an Ankauf history entry. Returns the new anzahl. Returns 0 if anything
    ''' throws. This includes an unknown id, because Rows(0) then has no row.
    ''' </summary>
    Public Shared Function BuecherAdd(ds As ISHDataSource, BuchAutoID As Integer, AnzahlNeueBuecher As Integer, Belegexemplar As Boolean, ByRef AnzahlBelegexemplar As Integer) As Integer
        Try
            Dim UpdateQuery As String
            'anzahl auslesen, zu bestehendes dazuzählen
            Dim SQL As String = "select anzahl,AnzahlBelegexemplar from t_bu_inventar where id=" & BuchAutoID
            Dim dtAnzahl As DataTable = ds.RunQuery(SQL)
            Dim BestehendeAnzahl As Integer = 0
            Dim bestehendeAnzBE As Integer = 0

            ' A NULL count is treated as 0, so the first purchase simply sets the count to
            ' AnzahlNeueBuecher.
            If IsDBNull(dtAnzahl.Rows(0).Item("anzahl")) = False Then
                BestehendeAnzahl = CInt(dtAnzahl.Rows(0).Item("anzahl"))
            End If
            If IsDBNull(dtAnzahl.Rows(0).Item("AnzahlBelegexemplar")) = False Then
                bestehendeAnzBE = CInt(dtAnzahl.Rows(0).Item("AnzahlBelegexemplar"))
            End If
            'anzahl + neu anzahl als Gesamtanzahl abspeichern
            UpdateQuery = "update t_bu_inventar set anzahl=" & AnzahlNeueBuecher + BestehendeAnzahl & vbCrLf
            ' Example: anzahl 3 and AnzahlBelegexemplar 1, adding 2. With Belegexemplar set, the
            ' row gets 5 and 3, and the ByRef argument becomes 3. Without it, only anzahl becomes
            ' 5, and the ByRef argument reports the unchanged 1.
            If Belegexemplar Then 'wenn als belegexemplar markiert ist dann muss auch die anzahl belegexemplar aktualsiert werden
                UpdateQuery = UpdateQuery & ",AnzahlBelegexemplar=" & AnzahlNeueBuecher + bestehendeAnzBE & vbCrLf
                AnzahlBelegexemplar = AnzahlNeueBuecher + bestehendeAnzBE
            Else
                AnzahlBelegexemplar = bestehendeAnzBE
            End If

            UpdateQuery = UpdateQuery & "where ID=" & BuchAutoID & vbCrLf
            ds.ExcecuteNonQuery(UpdateQuery)
            If Belegexemplar Then
                ' The free-text flag is True, so the purchase note lands in anFreierText and the
                ' empty PNR is never written. The history result is not checked: a failed history
                ' insert is logged there, and the new total is still returned.
                InsertBuchHistorie(ds, BuchAutoID, "Ankauf", True, "Buchankauf/Belegexemplar Anzahl:" & AnzahlNeueBuecher, "", Now(), "")

            Else
                InsertBuchHistorie(ds, BuchAutoID, "Ankauf", True, "Buchankauf Anzahl:" & AnzahlNeueBuecher, "", Now(), "")

            End If
            Return AnzahlNeueBuecher + BestehendeAnzahl
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Setzen der neuen Anzahl der Bücher " & ex.Message, ex)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Records one open handout and then the matching history entry. The stock count is not changed
    ''' here. GetBuchDetaildaten derives the free count from the open handout rows instead.
    ''' </summary>
    Public Shared Function BuchAusgabe(ds As ISHDataSource, BuchAutoID As Integer, ChkFreieEingabe As Boolean,
                                       FreierText As String, AusgabePNR As String, Anmerkung As String,
                                       AusgabeWann As Date, Vergabetyp As EnumVergabetyp, VorlRueckgabeDatum As Date, VorlRueckgabeDatumChk As Boolean) As Boolean
        Try
            '1. Eintrag in die Tabelle T_BU_AUSGABE
            Dim im As New BLL.InsertUpateManager(ds, "T_BU_AUSGABE")
            im.AddDataParameter("buchid", BuchAutoID)
            im.AddDataParameter("vergebenVon", LROOESecurityProvider.CurrentUser.ID)
            ' Exactly one recipient column is filled. The free text goes in when ChkFreieEingabe
            ' is set, otherwise the personnel number. The column that is left out is not written
            ' by this insert.
            If ChkFreieEingabe Then
                im.AddDataParameter("vergebenAnText", FreierText.ToString)
            Else
                im.AddDataParameter("vergebenAnPNR", AusgabePNR)
            End If
            im.AddDataParameter("AusgabeWann", AusgabeWann)
            im.AddDataParameter("vergabetyp", Vergabetyp)
            If VorlRueckgabeDatumChk Then
                im.AddDataParameter("VorlRueckgabeDatum", VorlRueckgabeDatum)
            Else
                ' An unchecked planned return date is stored as DBNull, so the date argument is
                ' ignored.
                im.AddDataParameter("VorlRueckgabeDatum", DBNull.Value)
            End If
            ' A Nothing Anmerkung, or a Nothing FreierText when ChkFreieEingabe is set, throws
            ' NullReferenceException at ToString. This is logged and returned as False.
            im.AddDataParameter("Anmerkung", Anmerkung.ToString)
            im.AddDataParameter("crdat", Now())
            im.AddDataParameter("cruid", LROOESecurityProvider.CurrentUser.ID)
            im.PerformInsert()

            '2. Historieneintrag erstellen T_BU_AUSGABE_HISTORIE
            InsertBuchHistorie(ds, BuchAutoID, Vergabetyp.ToString, ChkFreieEingabe, FreierText, AusgabePNR, AusgabeWann, Anmerkung)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Ausgeben eines Buches " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes one handout by deleting its T_BU_AUSGABE row by autoUID. It then writes a Rückgabe
    ''' history entry from drRueckgabe. drRueckgabe must carry isFreierText, buchid, vergebenAnText
    ''' and vergebenAnPNR, as rows from GetAnPersonenAusgegebeneByBuchID do.
    ''' </summary>
    Public Shared Function BuchRueckgabe(ds As ISHDataSource, BuchAutoUID As Guid, drRueckgabe As DataRow, Anmerkung As String, RueckgabeWann As Date) As Boolean
        Try

            Dim SQL As String = "delete from t_bu_ausgabe where autoUID='" & BuchAutoUID.ToString & "' "
            ' The delete runs before the history insert. If reading drRueckgabe throws afterwards,
            ' the handout is already gone but the method returns False.
            ds.ExcecuteNonQuery(SQL)
            Dim chkFreieEingabe As Boolean = False
            ' GetAnPersonenAusgegebeneByBuchID yields 'ja' here when no person row matched. In
            ' that case the recipient is recorded as free text.
            If drRueckgabe.Item("isFreierText") = "ja" Then
                chkFreieEingabe = True
            End If


            '2. Historieneintrag erstellen T_BU_AUSGABE_HISTORIE
            InsertBuchHistorie(ds, CInt(drRueckgabe.Item("buchid")), "Rückgabe", chkFreieEingabe, drRueckgabe.Item("vergebenAnText").ToString, drRueckgabe.Item("vergebenAnPNR").ToString, RueckgabeWann, Anmerkung)
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler bei der Rückgabe eines Buches " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Appends one history row. Art is the caller's label, for example an enum name, Ankauf or
    ''' Rückgabe. AusgabeWann is the caller's event date, and crdat is the moment of insertion. The
    ''' current user is written as both vergebenVon and cruid.
    ''' </summary>
    Public Shared Function InsertBuchHistorie(ds As ISHDataSource, BuchAutoID As Integer, Art As String, chkFreieEingabe As Boolean, AnFreierText As String, AusgabeAnPNR As String, AusgabeWann As Date, Anmerkung As String) As Boolean
        Try
            Dim imHistorieInsert As New BLL.InsertUpateManager(ds, "T_BU_AUSGABE_HISTORIE")
            imHistorieInsert.AddDataParameter("buchid", BuchAutoID)
            imHistorieInsert.AddDataParameter("Art", Art)
            imHistorieInsert.AddDataParameter("vergebenVon", LROOESecurityProvider.CurrentUser.ID)
            ' As in BuchAusgabe, only one of anFreierText and AnPNR is set, depending on the flag.
            If chkFreieEingabe Then
                imHistorieInsert.AddDataParameter("anFreierText", AnFreierText)
            Else
                imHistorieInsert.AddDataParameter("AnPNR", AusgabeAnPNR)
            End If
            imHistorieInsert.AddDataParameter("AusgabeWann", AusgabeWann)
            imHistorieInsert.AddDataParameter("Anmerkung", Anmerkung.ToString)
            imHistorieInsert.AddDataParameter("crdat", Now())
            imHistorieInsert.AddDataParameter("cruid", LROOESecurityProvider.CurrentUser.ID)
            imHistorieInsert.PerformInsert()
            Return True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Schreiben der Historie eines Buches " & ex.Message, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Lists the open handouts of one book, newest first. AusgegebenAn is the person's IDENT, or
    ''' 'Freier Text: ' plus the stored text when no person matches. The date columns drop the time
    ''' of day.
    ''' </summary>
    Public Shared Function GetAnPersonenAusgegebeneByBuchID(ds As ISHDataSource, BuchAutoID As Integer) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select ausg.*, isnull(pers.IDENT,'Freier Text: ' + vergebenantext) as AusgegebenAn,convert(date,AusgabeWann,103) as AusgegebenWannFormated" & vbCrLf
            SQL += ",convert(date,VorlRueckgabeDatum,103) as VorlRueckgabeDatumFormated" & vbCrLf
            ' isFreierText holds 'ja' only when the join found no person. Otherwise it holds the
            ' IDENT. BuchRueckgabe tests this column for 'ja'.
            SQL += ", isnull(pers.ident,'ja') as isFreierText"
            SQL += " from T_BU_AUSGABE ausg" & vbCrLf
            ' Stored personnel numbers may contain semicolons, which are stripped before comparing
            ' with pers.pnr.
            SQL += "left join t_fms_person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')" & vbCrLf
            SQL += "where buchid =" & BuchAutoID & vbCrLf
            SQL += "order by AusgabeWann desc, AusgegebenAn" & vbCrLf
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen der Personen zu einem Buch " & ex.Message, ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Combines a recipient's open handouts with their donation history rows into one list, ordered
    ''' newest first and then by title. Rows for deleted inventory, where del is neither NULL nor 0,
    ''' are excluded in both halves.
    ''' </summary>
    Public Shared Function GetBuecherAusgegebenByPNR(ds As ISHDataSource, PNR As String, FreierText As String) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select ausg.*, isnull(pers.IDENT,'Freier Text: ' + vergebenantext) as AusgegebenAn,convert(date,AusgabeWann,103) as AusgegebenWannFormated" & vbCrLf
            SQL += ",inv.titel," & vbCrLf
            ' Vergabetyp 1, 2 and 3 map to fixed labels. Any other value yields NULL.
            SQL += "case when Vergabetyp=1 then 'Verleihung' else" & vbCrLf
            SQL += vbTab & "case when Vergabetyp = 2 then 'Verkauf' else " & vbCrLf
            SQL += vbTab & vbTab & "case when Vergabetyp = 3 then 'Schenkung' end" & vbCrLf
            SQL += vbTab & "end " & vbCrLf
            SQL += " end as VergabetypText" & vbCrLf
            SQL += " from T_BU_AUSGABE ausg" & vbCrLf
            SQL += "left join t_fms_person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')" & vbCrLf
            SQL += "left join t_bu_inventar inv on inv.id = ausg.buchid" & vbCrLf
            ' The open-handout half matches on free text only when FreierText is non-empty and PNR
            ' is "-1". That is the valuemember the person lists use for entries without a number.
            ' Otherwise it matches on PNR.
            If FreierText <> String.Empty AndAlso PNR = "-1" Then
                ' Doubling apostrophes keeps a name such as O'Brien inside the string literal,
                ' where it is compared literally.
                SQL += "where ausg.vergebenantext ='" & Replace(FreierText, "'", "''") & "'" & vbCrLf
            Else
                SQL += "where ausg.VergebenAnPNR ='" & Replace(PNR, "'", "''") & "'" & vbCrLf
                SQL += "and pers.DVERNR=1" & vbCrLf
            End If

            SQL += "and (inv.del is null or inv.del = 0)" & vbCrLf

            SQL += "union all" & vbCrLf
            ' UNION ALL matches columns by position. The history select therefore lists its
            ' columns in the order of ausg.*, fills the handout-only columns with '' and NULL, and
            ' puts art where VergabetypText stands. The result keeps the column names of the first
            ' select.
            SQL += "select his.AutoUID,his.AutoID,his.BuchID,his.VergebenVon,his.AnPNR,his.AnFreierText,his.Anmerkung,his.AusgabeWann,his.CRDAT,his.CRUID,'',NULL,isnull(pers.IDENT,'Freier Text: ' + AnFreierText) as AusgegebenAn" & vbCrLf
            SQL += ",convert(date,his.AusgabeWann,103) as AusgegebenWannFormated,inv.Titel,art" & vbCrLf
            SQL += "from T_BU_AUSGABE_HISTORIE his" & vbCrLf
            SQL += "left join t_fms_person pers on pers.pnr = replace(his.AnPNR,';','')" & vbCrLf
            SQL += "left join t_bu_inventar inv on inv.id = his.buchid" & vbCrLf
            SQL += "where art='schenkung'" & vbCrLf
            If FreierText <> String.Empty Then
                SQL += "and his.AnFreierText ='" & Replace(FreierText, "'", "''") & "'" & vbCrLf
            Else
                SQL += "and his.AnPNR ='" & Replace(PNR, "'", "''") & "'" & vbCrLf
                SQL += "and pers.DVERNR=1" & vbCrLf
            End If

            SQL += "and (inv.del is null or inv.del = 0)" & vbCrLf

            SQL += "order by AusgabeWann desc,inv.titel" & vbCrLf
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen der Bücher zu einer Person" & ex.Message, ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a recipient list from open handouts plus donation history. A missing personnel number
    ''' becomes -1 in valuemember. DISTINCT applies only to the first select. It also includes the
    ''' handout date and type, so a person appears once per distinct date and type.
    ''' </summary>
    Public Shared Function GetAllePersoneneDieBuecherAusgeborgtHaben(ds As ISHDataSource) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select distinct isnull(VergebenAnPNR,-1) as valuemember,VergebenAnText,isnull(pers.IDENT,VergebenAnText) as AusgegebenAn,convert(date,AusgabeWann,103) as AusgegebenWannFormated, " & vbCrLf
            SQL += "case when Vergabetyp=1 then 'Verleihung' else" & vbCrLf
            SQL += vbTab & "case when Vergabetyp = 2 then 'Verkauf' else " & vbCrLf
            SQL += vbTab & vbTab & "case when Vergabetyp = 3 then 'Schenkung' end" & vbCrLf
            SQL += vbTab & "end " & vbCrLf
            SQL += " end as VergabetypText" & vbCrLf
            SQL += " from T_BU_AUSGABE ausg" & vbCrLf
            SQL += "left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')" & vbCrLf
            SQL += "union all" & vbCrLf
            SQL += "select isnull(his.AnPNR,-1),his.AnFreierText,isnull(pers.IDENT,his.AnFreierText) as AusgegebenAn,convert(date,AusgabeWann,103) as AusgegebenWannFormated" & vbCrLf
            SQL += ",art" & vbCrLf
            SQL += "from T_BU_AUSGABE_HISTORIE his" & vbCrLf
            SQL += "left join t_fms_person pers on pers.pnr = replace(his.AnPNR,';','')" & vbCrLf
            SQL += "left join t_bu_inventar inv on inv.id = his.buchid" & vbCrLf

            ' Only history rows labelled schenkung are added. Returns are not, because they are
            ' already absent from T_BU_AUSGABE.
            SQL += "where art='schenkung'" & vbCrLf
            SQL += "order by AusgegebenAn" & vbCrLf
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen aller Personen, die ein Buch ausgeborgt haben" & ex.Message, ex)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns the whole history of one book, newest event first. Rows with the same date are
    ''' ordered by autoid descending, which puts the later insert first.
    ''' </summary>
    Public Shared Function GetHistorieDatenZuBuch(ds As ISHDataSource, BuchAutoID As Integer) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select his.* ,isnull(pers.IDENT,AnFreierText) as person,convert(date,AusgabeWann,103) as AusgegebenWannFormated" & vbCrLf
            SQL += "from T_BU_AUSGABE_HISTORIE his" & vbCrLf
            ' Because DVERNR=1 is part of the join condition, a PNR without such a person row
            ' keeps the history row. In that case person falls back to AnFreierText.
            SQL += "left join t_fms_person pers on pers.pnr = replace(his.AnPNR,';','')  and pers.dvernr =1 " & vbCrLf
            SQL += "where BuchID = " & BuchAutoID & vbCrLf
            SQL += "order by AusgabeWann desc,autoid desc"
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen aller Personen, die ein Buch ausgeborgt haben" & ex.Message, ex)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Lists distinct recipients of open handouts and donations. It adds the book's Standort and
    ''' the library's LIEGID and rechtegruppen to each recipient. Plain UNION removes duplicate rows
    ''' across both halves.
    ''' </summary>
    Public Shared Function GetAllePersoneneDieBuecherAusgeborgtVerschenktHaben(ds As ISHDataSource) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select distinct isnull(VergebenAnPNR,-1) as valuemember, isnull(pers.IDENT,VergebenAnText) as AusgegebenAn,VergebenAnText,inv.Standort as BuRKVID,bib.LIEGID as BibRKVID,bib.rechtegruppen " & vbTab & vbTab & vbCrLf
            SQL += " from T_BU_AUSGABE ausg" & vbCrLf
            SQL += "left join T_FMS_Person pers on pers.pnr = replace(ausg.VergebenAnPNR,';','')" & vbCrLf
            SQL += "Left Join t_bu_inventar inv on inv.id = ausg.BuchID" & vbCrLf
            SQL += "Left Join T_BU_BIBLIOTHEK bib on inv.BIBL_ID = bib.UID " & vbCrLf
            ' This condition follows the T_BU_BIBLIOTHEK ON clause and is part of that join. It
            ' decides whether the library columns are filled, not which persons match.
            SQL += "and pers.DVERNR=1" & vbCrLf
            ' The SQL comment runs only to the vbCrLf at the end of this fragment, so the
            ' following union is still parsed.
            SQL += "--'union für die schenkungen" & vbCrLf
            SQL += "union " & vbCrLf
            SQL += "select  isnull(his.AnPNR,-1),isnull(pers.ident,his.AnFreierText) as AusgegebenAn,his.AnFreierText,inv.Standort as BuRKVID,bib.LIEGID as BibRKVID,bib.rechtegruppen" & vbCrLf
            SQL += "from T_BU_AUSGABE_HISTORIE his" & vbCrLf
            SQL += "left join t_fms_person pers on pers.pnr = replace(his.AnPNR,';','') and pers.DVERNR=1" & vbCrLf
            SQL += "left join t_bu_inventar inv on inv.id = his.buchid" & vbCrLf
            SQL += "left join T_BU_BIBLIOTHEK bib on inv.BIBL_ID = bib.UID " & vbCrLf
            SQL += "where art='schenkung'" & vbCrLf
            SQL += "order by AusgegebenAn" & vbCrLf
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen aller Personen, die ein Buch ausgeborgt haben" & ex.Message, ex)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns each distinct free-text recipient from open handouts and donation history. UNION
    ''' merges the duplicates. The single column keeps the name VergebenAnText from the first
    ''' select.
    ''' </summary>
    Public Shared Function GetDistinctFreieTexte(ds As ISHDataSource) As DataTable
        Try
            Dim SQL As String = ""
            SQL += "select distinct VergebenAnText from T_BU_AUSGABE where VergebenAnText is not null" & vbCrLf
            SQL += "union select distinct AnFreierText from T_BU_AUSGABE_HISTORIE where art='Schenkung'" & vbCrLf
            SQL += "order by VergebenAnText" & vbCrLf
            Return ds.RunQuery(SQL)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Auslesen aller Personen, die ein Buch ausgeborgt haben" & ex.Message, ex)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Moves AnzahlAenderung copies from anzahlverschenkt back to anzahl in one statement. For
    ''' example, anzahlverschenkt 4 and anzahl 1 with a change of 2 become 2 and 3. The parentheses
    ''' keep a negative change valid, as in anzahlverschenkt-(-2).
    ''' </summary>
    Public Shared Function UpdateAnzahlSchenkungRetour(ds As ISHDataSource, AnzahlAenderung As Integer, BuchAutoID As Integer) As Boolean
        Try
            Dim SQL As String = "update t_bu_inventar set anzahlverschenkt=anzahlverschenkt-(" & AnzahlAenderung & ")"
            SQL += ",anzahl=anzahl+" & AnzahlAenderung & vbCrLf
            SQL += "where id =" & BuchAutoID
            ds.ExcecuteNonQuery(SQL)

            Return True

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(DBLayer), "Fehler beim Update der Anzahl" & ex.Message, ex)
            Return False
        End Try

    End Function


End Class
