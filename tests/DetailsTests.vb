''' <summary>
''' Exercises ucDetails, the editor for one book, through a TestHost: saving and validating fields,
''' creating, cancelling, deleting, copying, splitting and buying books, lending and returning,
''' room, cost centre, library and the online link. host.Details(InvNr) returns the details of that
''' book, which also becomes the book menu actions work on. A dialog that an action opens modally is
''' answered by a callback given to host.WhenShown before the click; the callback closes the dialog
''' through a button or its DialogResult. Message boxes end up in host.Messages, and results are
''' read back from the tables and the grid.
''' </summary>
Public Class DetailsTests

    <Fact>
    Public Sub SpeichernSchreibtAlleFelder()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0001")
            ' WinForms creates a tab page's child handles only when the page is shown, so
            ' tpDetails2 is selected and messages pumped before its pickers and combos are set.
            d.tabMain.SelectedTab = d.tpDetails2
            Application.DoEvents()
            d.txtTitel.Text = "AVG Neu"
            d.cmbTyp.Text = "Broschüre"
            d.cmbKategorie.Text = "Verwaltung"
            d.cmbStatus.Text = "neu"
            ' The library is chosen by its Guid key and comes back from BIBL_ID as the same Guid
            ' text; the cost centre is chosen by its key and later shows as key and name.
            d.cmbBibliothek.SelectedValue = New Guid("6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01")
            d.cmbKostenstellen.SelectedValue = "4800"
            d.dtAnkaufsDatum.Value = New Date(2025, 3, 4)
            d.txtVerlag.Text = "Verlag Österreich"
            d.cmdSave1.PerformClick()
            Dim r = host.ds.GetFirstRow("select * from T_BU_INVENTAR where ID=1")
            Assert.Equal({"AVG Neu", "Broschüre", "Verwaltung", "neu", "Verlag Österreich", "6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01", "4800", "2025-03-04"},
                         {r("Titel"), r("Typ"), r("Kategorie"), r("Status"), r("Verlag"), r("BIBL_ID").ToString, r("KostenID").ToString, Format(r("Ankaufsdatum"), "yyyy-MM-dd")})
            host.Main.cmdReload.PerformClick()
            d = host.Details("BNR-0001")
            Assert.Equal({"AVG Neu", "Broschüre", "4800 Archiv", "Schulbibliothek Wels"}, {d.txtTitel.Text, d.cmbTyp.Text, d.cmbKostenstellen.Text, d.cmbBibliothek.Text})

            ' BNR-0004 has no purchase date: the picker shows none until one is set and saved.
            d = host.Details("BNR-0004")
            d.tabMain.SelectedTab = d.tpDetails2
            Application.DoEvents()
            ' A book without purchase date shows the picker unchecked, so the test checks it
            ' before setting the date.
            Assert.False(d.dtAnkaufsDatum.Checked)
            d.dtAnkaufsDatum.Checked = True
            d.dtAnkaufsDatum.Value = New Date(2025, 5, 6)
            d.cmdSave1.PerformClick()
            Assert.Equal("2025-05-06", Format(host.ds.GetValue("select Ankaufsdatum from T_BU_INVENTAR where ID=4"), "yyyy-MM-dd"))
            ' Saving another field afterwards keeps the date.
            d.txtVerlag.Text = "Thienemann Verlag"
            d.cmdSave1.PerformClick()
            Assert.Equal("2025-05-06", Format(host.ds.GetValue("select Ankaufsdatum from T_BU_INVENTAR where ID=4"), "yyyy-MM-dd"))

            ' Changed, then another tab and another book clicked: answered "Ja", the change is saved.
            Dim g = host.Main.dgInv
            ' Cells(1) holds the InvNr. BNR-0004 is made current before the edit, so moving to
            ' BNR-0001 below is a change of book.
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(z) z.Cells(1).Value = "BNR-0004").Cells(1)
            d.txtBemerkung.Text = "vor dem Wechsel"
            d.tabMain.SelectedTab = d.tpImage
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(z) z.Cells(1).Value = "BNR-0001").Cells(1)
            ' The pending note reaches book 4's row in the table, and the grid rows of both books
            ' keep their own titles, so nothing was written into the other book.
            Assert.Equal("vor dem Wechsel", host.ds.GetValue("select Bemerkung from T_BU_INVENTAR where ID=4"))
            Assert.Equal("Die kleine Hexe", CType(host.Main.dgInv.DataSource, DataTable).Select("ID=4")(0)("Titel"))
            Assert.Equal("AVG Neu", CType(host.Main.dgInv.DataSource, DataTable).Select("ID=1")(0)("Titel"))
        End Using
    End Sub

    <Fact>
    Public Sub SpeichernLehntKeineZahlAb()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0001")
            ' A non-number in txtBuchNr is marked through errPro and the whole save stops: the
            ' title typed in the same go is not written either.
            d.txtBuchNr.Text = "eins"
            d.txtTitel.Text = "Anders"
            d.cmdSave.PerformClick()
            Assert.Equal("Eingabe ist keine gültige Zahl!", d.errPro.GetError(d.txtBuchNr))
            Assert.Equal("Allgemeines Verwaltungsverfahrensgesetz", host.ds.GetValue("select Titel from T_BU_INVENTAR where ID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub NeuesBuchMitTitelPflicht()
        Using host As New TestHost()
            ' Both values are set inside the callback, which runs while mnuNew's dialog is open,
            ' and are read after PerformClick returns.
            Dim invNr = "", leerAbgelehnt = False
            host.WhenShown(Of Form)(Sub(f)
                                        Dim u = f.Controls.OfType(Of ucDetails).First
                                        invNr = u.txtInventarNr.Text
                                        u.txtAutor1.Text = "Neu Autor"
                                        ' This first OK comes with an empty title. It counts as
                                        ' refused only if the form is still visible and txtTitel
                                        ' carries an error.
                                        u.OKButton.PerformClick()
                                        leerAbgelehnt = f.Visible AndAlso u.errPro.GetError(u.txtTitel) <> ""
                                        u.txtTitel.Text = "Neues Buch"
                                        ' Three copies, all marked Belegexemplar, give Anzahl 3
                                        ' and AnzahlBelegexemplar 3 plus one history line with
                                        ' that count.
                                        u.tbAnzahlNeuAnlage.Value = 3
                                        u.chkBelegexemplar.Checked = True
                                        u.OKButton.PerformClick()
                                    End Sub)
            host.Main.mnuNew.PerformClick()
            ' The seeded numbers end at BNR-0010, so the new book gets BNR-0011 and Nr 11, and it
            ' is selected in the grid afterwards.
            Assert.Equal("BNR-0011", invNr)
            Assert.True(leerAbgelehnt)
            Dim r = host.ds.GetFirstRow("select * from T_BU_INVENTAR where InvNr='BNR-0011'")
            Assert.Equal({"Neues Buch", "Neu Autor", "11", "3", "3"}, {r("Titel"), r("Autor1"), r("Nr").ToString, r("Anzahl").ToString, r("AnzahlBelegexemplar").ToString})
            Assert.Equal("Buch angelegt Anzahl/Belegexemplar:3", host.ds.GetValue("select AnFreierText from T_BU_AUSGABE_HISTORIE where BuchID=" & r("ID").ToString))
            Assert.Equal("BNR-0011", CType(host.Main.dgInv.SelectedRows(0).DataBoundItem, DataRowView)("InvNr"))
        End Using
    End Sub

    <Fact>
    Public Sub NeuesBuchAbbrechenLaesstNichtsZurueck()
        Using host As New TestHost()
            Dim zeilen = host.Main.dgInv.Rows.Count
            host.WhenShown(Of Form)(Sub(f)
                                        Dim u = f.Controls.OfType(Of ucDetails).First
                                        u.txtTitel.Text = "Verworfen"
                                        u.CancelButton.PerformClick()
                                    End Sub)
            host.Main.mnuNew.PerformClick()
            Assert.Equal(zeilen, host.Main.dgInv.Rows.Count)
            Assert.Equal(0L, host.ds.GetValue("select count(*) from T_BU_INVENTAR where Titel='Verworfen'"))
        End Using
    End Sub

    <Fact>
    Public Sub LoeschenUndGeloeschteAnzeigen()
        Using host As New TestHost()
            ' Opening the details of BNR-0004 makes it the book mnuDelete acts on. The row is only
            ' flagged in del, hidden from the grid and shown again with chkGeloeschte.
            host.Details("BNR-0004")
            host.Main.mnuDelete.PerformClick()
            Assert.True(CBool(host.ds.GetValue("select del from T_BU_INVENTAR where ID=4")))
            Dim invNrs = Function() host.Main.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString).ToList
            Assert.DoesNotContain("BNR-0004", invNrs())
            host.Main.chkGeloeschte.Checked = True
            Assert.Contains("BNR-0004", invNrs())
        End Using
    End Sub

    <Fact>
    Public Sub KopierenLegtKopienMitNeuenNummernAn()
        Using host As New TestHost()
            Dim titel = ""
            host.Details("BNR-0005")
            host.WhenShown(Of FCopyBook)(Sub(f)
                                             ' The dialog's label texts are joined so the source
                                             ' title can be found among them; a copy count of 2
                                             ' yields BNR-0011 and BNR-0012 with the same title.
                                             titel = String.Join("|", f.Controls.OfType(Of Label).Select(Function(l) l.Text))
                                             f.Controls.OfType(Of NumericUpDown).First.Value = 2
                                             f.Controls.OfType(Of Button).First(Function(b) b.Text = "Kopieren").PerformClick()
                                         End Sub)
            host.Main.KopierenToolStripMenuItem.PerformClick()
            Assert.Contains("Geschichte Oberösterreichs", titel)
            Assert.Equal(2L, host.ds.GetValue("select count(*) from T_BU_INVENTAR where Titel='Geschichte Oberösterreichs' and InvNr in ('BNR-0011','BNR-0012')"))
            Assert.Contains("BNR-0012", host.Main.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString))
        End Using
    End Sub

    <Fact>
    Public Sub AufteilenMachtAusAnzahlNEinzelneBuecher()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0005")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            d.CmdBuchAufteilung.PerformClick()
            Assert.Contains("Anzahl zu gering", String.Join("|", host.Messages))
            ' After BNR-0005 was refused, BNR-0002 is split. It starts with Anzahl 5, as the
            ' buying test shows (5 + 2 = 7), so splitting leaves it at 1 and adds four rows with
            ' Anzahl 1 and IDs above the ten seeded ones: 5 = 1 + 4 × 1.
            d = host.Details("BNR-0002")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            d.CmdBuchAufteilung.PerformClick()
            ' a later save of the book keeps the new count
            d.tabMain.SelectedTab = d.tpOverview
            d.txtTitel.Text = "Handbuch BV"
            d.cmdSave.PerformClick()
            Assert.Equal(1L, host.ds.GetValue("select Anzahl from T_BU_INVENTAR where ID=2"))
            ' The new rows keep the old title because they were made before the rename.
            Assert.Equal(4L, host.ds.GetValue("select count(*) from T_BU_INVENTAR where Titel='Handbuch Bibliotheksverwaltung' and Anzahl=1 and ID>10"))
        End Using
    End Sub

    <Fact>
    Public Sub BuchAnkaufErhoehtAnzahlUndBelegexemplare()
        Using host As New TestHost()
            ' BNR-0002 starts with Anzahl 5 and one Belegexemplar. Buying 2 marked as
            ' Belegexemplar gives 7 and 3 in the table, in tbAnzahl, tbAnzahlBelegexemplar and
            ' lbGesAnzahl, plus one history line.
            Dim d = host.Details("BNR-0002")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            host.WhenShown(Of FBuchAdd)(Sub(f)
                                            f.tbUpDown.Value = 2
                                            f.chkBelegexemplar.Checked = True
                                            f.cmdSave.PerformClick()
                                        End Sub)
            d.cmdBuyBuch.PerformClick()
            Dim r = host.ds.GetFirstRow("select Anzahl, AnzahlBelegexemplar from T_BU_INVENTAR where ID=2")
            Assert.Equal({"7", "3", "7", "3", "Gesamtanzahl:7"}, {r(0).ToString, r(1).ToString, d.tbAnzahl.Text, d.tbAnzahlBelegexemplar.Text, d.lbGesAnzahl.Text})
            Assert.Equal(1L, host.ds.GetValue("select count(*) from T_BU_AUSGABE_HISTORIE where BuchID=2 and AnFreierText='Buchankauf/Belegexemplar Anzahl:2'"))
        End Using
    End Sub

    ''' <summary>
    ''' Reads one column of one book. A Date is cut to yyyy-MM-dd so times are ignored; anything
    ''' else goes through ToString, so DBNull gives "" and a Boolean "True" or "False".
    ''' </summary>
    Private Shared Function Inventar(host As TestHost, Spalte As String, ID As Integer) As String
        Dim v = host.ds.GetValue("select " & Spalte & " from T_BU_INVENTAR where ID=" & ID)
        Return If(TypeOf v Is Date, Format(v, "yyyy-MM-dd"), v.ToString)
    End Function

    <Fact>
    Public Sub VerleihenUndRueckgabeImUeberblick()
        Using host As New TestHost(4)
            Dim d = host.Details("BNR-0001")
            ' For a book not lent, lending is enabled and return is not; lending without a
            ' borrower is refused with a message and verliehen stays False.
            Assert.True(d.GrpVerleihen.Visible)
            Assert.Equal({True, False}, {d.cmdVerleihen.Enabled, d.cmdRueckgabe.Enabled})
            d.cmdVerleihen.PerformClick()
            Assert.Contains("Es muss ein Entlehner angegeben werden.", String.Join("|", host.Messages))
            Assert.Equal("False", Inventar(host, "verliehen", 1))
            d.txtEntlehner.Text = "Huber Anna"
            d.dtpVerleih.Value = New Date(2025, 1, 10)
            ' Once the book is lent, the two buttons swap. The return then clears borrower and
            ' lend date but keeps the return date by day.
            d.cmdVerleihen.PerformClick()
            Assert.Equal({"True", "Huber Anna", "2025-01-10"}, {Inventar(host, "verliehen", 1), Inventar(host, "Entlehner", 1), Inventar(host, "Verleihdatum", 1)})
            Assert.Equal({False, True}, {d.cmdVerleihen.Enabled, d.cmdRueckgabe.Enabled})
            d.dtpTatRueckgabe.Value = New Date(2025, 2, 1, 9, 30, 0)
            d.cmdRueckgabe.PerformClick()
            Assert.Equal({"False", "", "", "2025-02-01"}, {Inventar(host, "verliehen", 1), Inventar(host, "Entlehner", 1), Inventar(host, "Verleihdatum", 1), Inventar(host, "TatsRueckgabe", 1)})
            ' The action log gets one entry per lend and per return in AutoID order; || is SQL
            ' string concatenation.
            Assert.Equal("Verleihen Huber Anna|Rückgabe Huber Anna", String.Join("|", host.ds.RunQuery("select Aktion || ' ' || Person from T_BU_INVENTAR_AKTION where BuchRefID=1 order by AutoID").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            d.dtpTatRueckgabe.Value = New Date(2025, 2, 3, 9, 30, 0)
            ' The two Save buttons change the stored return and lend dates of the book already
            ' handled.
            d.cmdRueckgabeSave.PerformClick()
            d.dtpVerleih.Value = New Date(2025, 1, 12)
            d.cmdVerleihenSave.PerformClick()
            Assert.Equal({"2025-02-03", "2025-01-12"}, {Inventar(host, "TatsRueckgabe", 1), Inventar(host, "Verleihdatum", 1)})
            ' BNR-0003 is lent in the seeded data, so it opens with only return enabled.
            d = host.Details("BNR-0003")
            Assert.Equal({False, True}, {d.cmdVerleihen.Enabled, d.cmdRueckgabe.Enabled})
            ' the returned book shows again, its dates with a time of day included
            d = host.Details("BNR-0001")
            ' NewRow holds the loaded row of the book; no message containing "Fehler" came up at
            ' any step.
            Assert.Equal({"2025-02-03", "BNR-0001"}, {Format(d.dtpTatRueckgabe.Value, "yyyy-MM-dd"), d.NewRow("InvNr")})
            Assert.DoesNotContain("Fehler", String.Join("|", host.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub StandortUndRaum()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0001")
            Assert.Equal("1.01", d.txtRaumId.Text)
            host.WhenShown(Of ISH.BLL.FSelectRoom)(Sub(f)
                                               Dim g = f.Controls.OfType(Of DataGridView).First
                                               g.ClearSelection()
                                               ' Row index 1 of the room dialog is picked and
                                               ' DialogResult set to OK, which closes the modal
                                               ' form with that choice. After saving, the text
                                               ' shows R102 and RKV_ID holds its key.
                                               g.Rows(1).Selected = True
                                               f.DialogResult = DialogResult.OK
                                           End Sub)
            d.cmdRoomSelect.PerformClick()
            d.cmdSave.PerformClick()
            Assert.Equal({"R102", "100001-001-001-0002"}, {d.txtRaumId.Text, Inventar(host, "RKV_ID", 1)})
            ' a room that does not fit the new location is dropped
            d.cmbStandort.SelectedValue = "100002-001"
            Assert.Contains("Der zugewiesene Raum passt nicht zum Standort!", String.Join("|", host.Messages))
            d.cmdSave.PerformClick()
            Assert.Equal({"keine zugehörigen Rauminformationen gefunden!", "100002-001", ""}, {d.txtRaumId.Text, Inventar(host, "Standort", 1), Inventar(host, "RKV_ID", 1)})
            d = host.Details("BNR-0002")
            Assert.Equal("100001-002-000-0001", d.txtRaumId.Text)
            ' cmdDeleteRoom clears the room, so the save writes an empty RKV_ID.
            d.cmdDeleteRoom.PerformClick()
            d.cmdSave.PerformClick()
            Assert.Equal({"keine zugehörigen Rauminformationen gefunden!", ""}, {d.txtRaumId.Text, Inventar(host, "RKV_ID", 2)})
        End Using
    End Sub

    <Fact>
    Public Sub KostenstelleAusDerAuswahl()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0001")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            ' A cancelled selection keeps the cost centre the book already has.
            host.WhenShown(Of ISH.BLL.FAuswahl)(Sub(f) f.DialogResult = DialogResult.Cancel)
            d.cmdSearchKostenstelle.PerformClick()
            Assert.Equal("4711 Bibliothek", d.cmbKostenstellen.Text)
            host.WhenShown(Of ISH.BLL.FAuswahl)(Sub(f)
                                            Dim g = f.Controls.OfType(Of DataGridView).First
                                            g.ClearSelection()
                                            ' The row with KostenID 4800 is picked. The combo
                                            ' shows it as key and name, and the save from
                                            ' tpOverview stores the key.
                                            g.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("KostenID").ToString = "4800").Selected = True
                                            f.DialogResult = DialogResult.OK
                                        End Sub)
            d.cmdSearchKostenstelle.PerformClick()
            Assert.Equal("4800 Archiv", d.cmbKostenstellen.Text)
            d.tabMain.SelectedTab = d.tpOverview
            d.cmdSave.PerformClick()
            Assert.Equal("4800", Inventar(host, "KostenID", 1))
        End Using
    End Sub

    ''' <summary>From level 500 up libraries and locations are filtered by rights and groups, and an existing book's library is locked.</summary>
    <Fact>
    Public Sub BibliothekUndStandortNachStufe()
        ' Each case lists the user, the expected libraries in order, the number of locations
        ' offered and whether the library combo is enabled for BNR-0003.
        For Each fall In {New With {.User = 1, .Bib = "keine Bibliothek|Fachbibliothek Linz|Schulbibliothek Wels", .Orte = 6, .Frei = True},
                          New With {.User = 2, .Bib = "keine Bibliothek|Schulbibliothek Wels", .Orte = 3, .Frei = False}}
            Using host As New TestHost(fall.User)
                Dim d = host.Details("BNR-0003")
                Assert.Equal(fall.Bib, String.Join("|", CType(d.cmbBibliothek.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("NAME"))))
                Assert.Equal(fall.Orte, d.cmbStandort.Items.Count)
                Assert.Equal(fall.Frei, d.cmbBibliothek.Enabled)
                ' BNR-0002 belongs to the Linz library, which is not in user 2's list: its key shows as text.
                Assert.Equal("Handbuch Bibliotheksverwaltung", host.Details("BNR-0002").txtTitel.Text)
                Assert.DoesNotContain(host.Messages, Function(m) m.Contains("RowSelection"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub BibliothekenBearbeiten()
        Using host As New TestHost()
            host.WhenShown(Of FEditBibliothek)(Sub(f)
                                                   ' knopf finds a button by its text in the form's
                                                   ' first Panel.
                                                   Dim knopf = Function(text As String) f.Controls.OfType(Of Panel).First.Controls.OfType(Of Button).First(Function(b) b.Text = text)
                                                   Dim g = f.dgBibliothek
                                                   ' The test renames row 0, deletes the row at index
                                                   ' 1, adds one with name and key, saves and closes;
                                                   ' the table ends with exactly the renamed and the
                                                   ' new library.
                                                   g.Rows(0).Cells(0).Value = "Fachbibliothek Linz Nord"
                                                   g.CurrentCell = g.Rows(1).Cells(0)
                                                   knopf("Löschen").PerformClick()
                                                   knopf("Neu").PerformClick()
                                                   g.CurrentRow.Cells(0).Value = "Handbibliothek Steyr"
                                                   g.CurrentRow.Cells(1).Value = "200001"
                                                   knopf("Speichern").PerformClick()
                                                   f.Close()
                                               End Sub)
            host.Main.cmdEditBibliothek.PerformClick()
            Assert.Equal("Fachbibliothek Linz Nord|Handbibliothek Steyr", String.Join("|", host.ds.RunQuery("select NAME from T_BU_BIBLIOTHEK order by NAME").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            Dim namen = ""
            host.WhenShown(Of Form)(Sub(f)
                                        Dim u = f.Controls.OfType(Of ucDetails).First
                                        namen = String.Join("|", CType(u.cmbBibliothek.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("NAME")))
                                        u.CancelButton.PerformClick()
                                    End Sub)
            ' The new-book form reads the libraries again and lists the same two.
            host.Main.mnuNew.PerformClick()
            Assert.Equal("Fachbibliothek Linz Nord|Handbibliothek Steyr", namen)
        End Using
    End Sub

    <Fact>
    Public Sub OnlineLinkStartetDenVerweis()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0002")
            d.tabMain.SelectedTab = d.tpDetails2
            ' OnClick is protected, so the click on PictureBox1 goes through reflection; with the
            ' book's stored online entry it brings no message.
            Dim klick = Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.PictureBox1, {EventArgs.Empty})
            klick()
            Assert.Empty(host.Messages)
            ' a local program stands in for the desktop's handler of the address
            Dim skript = IO.Path.GetTempFileName, marke = skript & ".gestartet"
            IO.File.WriteAllText(skript, "#!/bin/sh" & vbLf & "touch " & marke & vbLf)
            Diagnostics.Process.Start("chmod", "+x " & skript).WaitForExit()
            d.tbOnlineAusgabe.Text = skript
            klick()
            ' Starting the link does not wait for the script, so the marker is polled up to 40 ×
            ' 50 ms = 2 s.
            For i = 1 To 40
                If IO.File.Exists(marke) Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Assert.True(IO.File.Exists(marke))
            IO.File.Delete(skript)
            IO.File.Delete(marke)
        End Using
    End Sub

End Class
