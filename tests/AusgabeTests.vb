Imports System.Reflection

Public Class AusgabeTests
    ''' <summary>
    ''' NonPublic or Instance is needed because OnNodeMouseClick and OnCellClick are protected, so
    ''' the helpers below can reach them only through reflection.
    ''' </summary>
    Private Const Intern = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Shows the book's details on the tab "Ausgabe / Rückgabe", as the user opens them.</summary>
    Private Shared Function Reiter(host As TestHost, BuchID As Integer) As ucDetails
        ' The key is built from the number padded to four digits, so BuchID 2 opens the details of
        ' "BNR-0002".
        Dim d = host.Details("BNR-" & Format(BuchID, "0000"))
        d.tabMain.SelectedTab = d.tabAusRueck
        Return d
    End Function

    Private Shared Function Zahl(host As TestHost, sql As String) As Integer
        ' Gives the first column of the first row as an Integer, used for the count(*) queries of
        ' the tests.
        Return CInt(host.ds.GetValue(sql))
    End Function

    ''' <summary>Saves another field of the open book and returns the counts the database then holds.</summary>
    Private Shared Function NachSpeichern(host As TestHost, d As ucDetails, BuchID As Integer) As String
        ' Another tab is opened and edited, so the save below runs on details loaded before the
        ' dialog changed the counts.
        d.tabMain.SelectedTab = d.tpDetails2
        ' DoEvents lets the queued messages of the tab change run before the field is edited.
        Application.DoEvents()
        d.txtBemerkung.Text = "gespeichert"
        d.cmdSave1.PerformClick()
        Assert.Equal("gespeichert", host.ds.GetValue("select Bemerkung from T_BU_INVENTAR where ID=" & BuchID))
        d.tabMain.SelectedTab = d.tabAusRueck
        ' The counts are read only after the save, so a save that wrote back counts the details
        ' held earlier would show up in the returned "Anzahl|AnzahlVerschenkt" string, such as
        ' "3|2".
        Return String.Join("|", host.ds.GetFirstRow("select Anzahl, AnzahlVerschenkt from T_BU_INVENTAR where ID=" & BuchID).ItemArray)
    End Function

    Private Shared Sub Waehle(g As DataGridView, Spalte As String, Wert As String)
        ' Clearing first leaves exactly one selected row. First throws when no bound row holds the
        ' value, so a missing person or book fails the test here.
        g.ClearSelection()
        g.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)(Spalte).ToString = Wert).Selected = True
    End Sub

    ''' <summary>Ticks the node as a click on its box does under Windows: the click comes first, then the tick.</summary>
    Private Shared Sub Ankreuzen(t As TreeView, Text As String)
        Dim n = t.Nodes.Cast(Of TreeNode).First(Function(x) x.Text = Text)
        ' The click is raised through the protected method. Setting Checked afterwards raises the
        ' tree's check events, so the dialog's handlers see the same order as with the mouse.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Intern).Invoke(t, {New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, 0, 0)})
        n.Checked = True
    End Sub

    ''' <summary>Clicks the cell of the person's row in the persons tab.</summary>
    Private Shared Sub PersonKlicken(host As TestHost, Person As String, Spalte As String)
        Dim g = host.Main.dgPersonal
        Waehle(g, "AusgegebenAn", Person)
        ' SelectedRows(0) is the row Waehle just selected. The column is found by name, so the
        ' same helper can open the books list or the return dialog, depending on the column.
        GetType(DataGridView).GetMethod("OnCellClick", Intern).Invoke(g, {New DataGridViewCellEventArgs(g.Columns(Spalte).Index, g.SelectedRows(0).Index)})
    End Sub

    <Fact>
    Public Sub AusgabeAnPersonLegtJeExemplarEineZeileAn()
        Using host As New TestHost()
            Dim d = Reiter(host, 2)
            ' Both dialog handlers are registered before the click that opens their dialog. The
            ' inner one is registered inside the outer one, because the person dialog only opens
            ' from cmdAusgabe.
            host.WhenShown(Of FBuchAusgabe)(Sub(f)
                                                host.WhenShown(Of ISH.BLL.FPersauswahl)(Sub(p)
                                                                                            Waehle(p.Controls.OfType(Of DataGridView).First, "PNR", "1005")
                                                                                            p.AcceptButton.PerformClick()
                                                                                        End Sub)
                                                f.cmdAusgabe.PerformClick()
                                                ' Book 2 has 3 free copies, so that is the highest
                                                ' count the dialog allows.
                                                Assert.Equal(3D, f.tbAnzahl.Maximum)
                                                f.tbAnzahl.Value = 2
                                                ' The report is switched off, so saving opens no
                                                ' report window.
                                                f.ckReport.Checked = False
                                                f.cmdSave.PerformClick()
                                            End Sub)
            d.cmdBuchAusgabe.PerformClick()
            ' Issuing 2 copies gives 2 rows, one per copy, each with the person number and its
            ' trailing semicolon.
            Assert.Equal(2, Zahl(host, "select count(*) from T_BU_AUSGABE where BuchID=2 and VergebenAnPNR='1005;' and Vergabetyp=1"))
            Assert.Equal(2, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where BuchID=2 and AnPNR='1005;' and Art='Verleihung'"))
            ' 3 free copies minus the 2 issued leaves 1.
            Assert.Equal("1", d.lbAnzahlFreieBuecher.Text)
            ' The grid held 2 issue rows before, and the 2 new ones make 4.
            Assert.Equal(4, CType(d.dgAusgegeben.DataSource, DataTable).Rows.Count)
            Assert.Contains("Leitner Maria", CType(host.Main.dgPersonal.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("AusgegebenAn").ToString))
        End Using
    End Sub

    <Fact>
    Public Sub SchenkungUndVerkaufSenkenDenBestand()
        Using host As New TestHost()
            ' With this customer setting the dialog starts on "Schenkung", as the next assertion
            ' checks.
            host.ds.ExcecuteNonQuery("update T_HOST_SETTING set value='DRARALIO' where keyname='RKVView.Costumer'")
            Dim d = Reiter(host, 2)
            host.WhenShown(Of FBuchAusgabe)(Sub(f)
                                                Assert.Equal("Schenkung", f.cmbVergabetyp.Text)
                                                f.tbAnzahl.Value = 2
                                                f.cmdSave.PerformClick()
                                                ' Saving without a person only gives a message. The
                                                ' free text entered next is then accepted, and the
                                                ' history row keeps it with no person number.
                                                Assert.Contains("keine Person", host.Messages.Last)
                                                f.cbFreieAusgabe.Text = "Pfarre Urfahr"
                                                f.cmdSave.PerformClick()
                                            End Sub)
            d.cmdBuchAusgabe.PerformClick()
            ' The gift of 2 leaves Anzahl at 3 and AnzahlVerschenkt at 2.
            Assert.Equal("3|2", NachSpeichern(host, d, 2))
            Assert.Equal(1, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where AnFreierText='Pfarre Urfahr' and Art='Schenkung' and AnPNR is null"))

            host.WhenShown(Of FBuchAusgabe)(Sub(f)
                                                ' Type 2 is stored as "Verkauf", as the history
                                                ' assertion below shows. The Tag carries the person
                                                ' number, and the name is only display text.
                                                f.cmbVergabetyp.SelectedValue = 2
                                                f.tbAusgabePers.Text = "Maier Karl"
                                                f.tbAusgabePers.Tag = "1002;"
                                                ' Free entry is switched off, so the person is taken
                                                ' from the Tag and not from free text.
                                                f.chkFreieEingabe.Checked = False
                                                f.cmdSave.PerformClick()
                                            End Sub)
            d.cmdBuchAusgabe.PerformClick()
            ' The sale lowers Anzahl from 3 to 2 and leaves the gifted count at 2. The details
            ' field and the main list's selected row must show the same 2.
            Assert.Equal("2|2", NachSpeichern(host, d, 2))
            Assert.Equal("2", d.tbAnzahl.Text)
            Assert.Equal(2, CType(host.Main.dgInv.SelectedRows(0).DataBoundItem, DataRowView)("Anzahl"))
            Assert.Equal(1, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where AnPNR='1002;' and Art='Verkauf' and BuchID=2"))
            Assert.Equal(5, Zahl(host, "select count(*) from T_BU_AUSGABE"))

            ' The dialog is created and shown directly, not through the details, and no count is
            ' set, so the save must stop with a message.
            Dim ohneAnzahl As New FBuchAusgabe(host.ds, 2)
            ohneAnzahl.Show()
            ohneAnzahl.tbAusgabePers.Text = "Maier Karl"
            ohneAnzahl.cmdSave.PerformClick()
            Assert.Contains("keine Anzahl", host.Messages.Last)
        End Using
    End Sub

    <Fact>
    Public Sub RueckgabeLoeschtAusgabeUndHoltGeschenkteZurueck()
        Using host As New TestHost()
            Dim d = Reiter(host, 2)
            ' The state of the button is captured inside the handler and asserted after the dialog
            ' has ended.
            Dim freigegeben As Boolean
            host.WhenShown(Of FBuchRueckgabe)(Sub(f)
                                                  ' The return button stays disabled until a node is
                                                  ' ticked.
                                                  Assert.False(f.cmdRueckgabe.Enabled)
                                                  Ankreuzen(f.TRVRueckgabe, "Maier Karl")
                                                  freigegeben = f.cmdRueckgabe.Enabled
                                                  f.tbAnmerkung.Text = "zurück"
                                                  f.cmdRueckgabe.PerformClick()
                                                  ' Closed here as well, so that a disabled button ends the dialog too.
                                                  f.Close()
                                              End Sub)
            d.cmdBuchRueckgabe.PerformClick()
            Assert.True(freigegeben)
            Assert.Equal(0, Zahl(host, "select count(*) from T_BU_AUSGABE where VergebenAnPNR='1002;'"))
            Assert.Equal(1, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where AnPNR='1002;' and Art='Rückgabe' and Anmerkung='zurück'"))
            ' Book 2 starts with 3 free copies, so 4 means the copy of person 1002 came back.
            Assert.Equal("4", d.lbAnzahlFreieBuecher.Text)

            d = Reiter(host, 4)
            host.WhenShown(Of FBuchRueckgabe)(Sub(f)
                                                  ' Returning 1 gifted copy of book 4 lowers
                                                  ' AnzahlVerschenkt and raises Anzahl: "2|1".
                                                  f.NupDownSchenkung.Value = 1
                                                  f.cmdRueckgabe.PerformClick()
                                              End Sub)
            d.cmdBuchRueckgabe.PerformClick()
            Assert.Equal("2|1", NachSpeichern(host, d, 4))
            Assert.Equal("1", d.lbAnzahlVerschenkterBuecher.Text)
            Assert.Equal(1, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where BuchID=4 and Art='Rückgabe Schenkung'"))
            ' A negative change gives copies away again.
            DBLayer.UpdateAnzahlSchenkungRetour(host.ds, -1, 4)
            ' The change of -1 undoes that return: from "2|1" to "1|2".
            Assert.Equal("1|2", String.Join("|", host.ds.GetFirstRow("select Anzahl, AnzahlVerschenkt from T_BU_INVENTAR where ID=4").ItemArray))
        End Using
    End Sub

    <Fact>
    Public Sub PersonenReiterZeigtBuecherUndNimmtSieZurueck()
        Using host As New TestHost()
            ' The persons tab must be selected before its grids are used.
            host.Main.TabBucherPersonal.SelectedTab = host.Main.tabPersonal
            Dim buecher = host.Main.dgBuecherauflistung
            ' A click on the identity column loads that person's books into the lower grid. Here
            ' that is one title.
            PersonKlicken(host, "Gemeinde Leonding", "colIdent")
            Assert.Equal({"Handbuch Bibliotheksverwaltung"}, CType(buecher.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Titel").ToString))
            PersonKlicken(host, "Huber Anna", "colIdent")
            ' "Alle" ticks the report box of every listed book and "Keine" clears them all. This
            ' person has two books.
            host.Main.cmnuAlle.PerformClick()
            Assert.Equal({True, True}, buecher.Rows.Cast(Of DataGridViewRow).Select(Function(r) CBool(r.Cells("colCHKReport").Value)))
            host.Main.cmnuKeine.PerformClick()
            Assert.Equal({False, False}, buecher.Rows.Cast(Of DataGridViewRow).Select(Function(r) CBool(r.Cells("colCHKReport").Value)))

            ' Opened for the free-text person, switched to Huber Anna through the selection dialog.
            Dim personen As New List(Of String)
            host.WhenShown(Of FPersonBuchRuckgabe)(Sub(f)
                                                       Assert.Equal("Gemeinde Leonding", f.cmbPersauswahl.Text)
                                                       ' The person list of the combo is copied while the
                                                       ' dialog is open, so it can be checked after the
                                                       ' dialog has closed.
                                                       personen.AddRange(CType(f.cmbPersauswahl.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("AusgegebenAn").ToString))
                                                       ' Registered before cmdAuswahl, which is the click
                                                       ' that opens the selection dialog.
                                                       host.WhenShown(Of ISH.BLL.FAuswahl)(Sub(a)
                                                                                               Waehle(a.Controls.OfType(Of DataGridView).First, "AusgegebenAn", "Huber Anna")
                                                                                               a.AcceptButton.PerformClick()
                                                                                           End Sub)
                                                       f.cmdAuswahl.PerformClick()
                                                       Ankreuzen(f.TRVRueckgabe, "Stadtchronik Ried 1900-2000")
                                                       f.cmdRueckgabe.PerformClick()
                                                   End Sub)
            ' Clicking the return column opens the return dialog for that row's person.
            PersonKlicken(host, "Gemeinde Leonding", "colRueckgabe")
            ' Gift recipients are listed by name.
            Assert.Contains("Berger Eva", personen)
            ' After the return, book 6 has no issue rows left, and the history records the return
            ' against number 1001.
            Assert.Equal(0, Zahl(host, "select count(*) from T_BU_AUSGABE where BuchID=6"))
            Assert.Equal(1, Zahl(host, "select count(*) from T_BU_AUSGABE_HISTORIE where BuchID=6 and AnPNR='1001;' and Art='Rückgabe'"))

            PersonKlicken(host, "Berger Eva", "colRueckgabe")
            ' A person who holds only gifted books gets a message instead of the return dialog.
            Assert.Contains("nur verschenkte Bücher", host.Messages.Last)
        End Using
    End Sub

    <Fact>
    Public Sub PersonenlisteNachRechtegruppen()
        ' The two cases differ only in the number passed to TestHost. Each gives its own expected
        ' person list, joined with "|".
        For Each fall In {Tuple.Create(2, "Berger Eva|Volksschule Wels"), Tuple.Create(3, "Huber Anna|Maier Karl")}
            Using host As New TestHost(fall.Item1)
                Dim personen = CType(host.Main.dgPersonal.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("AusgegebenAn").ToString)
                Assert.Equal(fall.Item2, String.Join("|", personen))
                ' The details control lives in Panel2, which has to be shown before it is looked
                ' up.
                host.Main.panKUInv.Panel2Collapsed = False
                Dim d = host.Main.panKUInv.Panel2.Controls.OfType(Of ucDetails).First
                ' Only case 2 keeps the issue and return tab.
                Assert.Equal(fall.Item1 = 2, d.tabMain.TabPages.Contains(d.tabAusRueck))
            End Using
        Next
    End Sub
End Class
