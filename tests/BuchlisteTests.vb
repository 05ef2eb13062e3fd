''' <summary>
''' Checks the main view's inventory grid as a user drives it. Each test opens a fresh TestHost in a
''' Using block and works the real filter combos, checkboxes, menu items, filter box and row clicks,
''' then reads dgInv back through its bound DataRowView items. Shown reduces the rows to a sorted
''' list of short inventory numbers, so results do not depend on grid order. The number given to
''' TestHost chooses the user and so the rights level. Protected handlers and the private policy are
''' reached by reflection.
''' </summary>
Public Class BuchlisteTests

    Private Shared Function Shown(host As TestHost) As String
        ' Each InvNr loses its "BNR-00" prefix and the rest are sorted and comma-joined, so
        ' BNR-0009 and BNR-0001 give "01,09" whatever the grid's order; an empty grid gives "".
        Return String.Join(",", host.Main.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString.Replace("BNR-00", "")).OrderBy(Function(s) s))
    End Function

    ''' <summary>Waits until the filter box's delay has run out and its timer has fired.</summary>
    Private Shared Sub Warte(ms As Integer)
        Dim until = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            ' DoEvents pumps this thread's window messages. A timer run by the message loop only
            ' fires while they are pumped, so sleeping the whole time would leave the filter
            ' unapplied.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub PlugInZeigtDieNichtGeloeschtenBuecher()
        Using host As New TestHost()
            ' A book counts as not deleted when del is null or 0; both sides are sorted because
            ' the grid keeps its own order.
            Dim expected = host.ds.RunQuery("select InvNr from T_BU_INVENTAR where del is null or del=0").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).OrderBy(Function(s) s)
            Dim shown = host.Main.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString).OrderBy(Function(s) s)
            Assert.NotEmpty(expected)
            Assert.Equal(expected, shown)
            Dim row = CType(host.Main.dgInv.Rows(0).DataBoundItem, DataRowView)
            Assert.Equal("Amtshaus Linz, Hauptgebäude", row("StandortBez"))
            Assert.Equal("Fachbibliothek Linz", row("BibName"))
            Assert.Equal("1.01", row("raum_bez"))
            Assert.Equal("Anzahl: 9", host.Main.lblFilter.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FilterWaehlenDieBuecherAus()
        Using host As New TestHost()
            Dim m = host.Main
            ' Combo filters apply only on cmdReload, while the checkboxes below filter at once;
            ' index 0 is the "Bitte wählen" entry that clears a combo.
            m.cmbFilterKategorie.SelectedValue = "Recht"
            m.cmdReload.PerformClick()
            Assert.Equal("01,09", Shown(host))
            m.cmbFilterKategorie.SelectedIndex = 0
            m.cmbFilterTyp.SelectedValue = "Zeitschrift"
            m.cmdReload.PerformClick()
            Assert.Equal("10", Shown(host))
            m.cmbFilterTyp.SelectedIndex = 0
            ' Each checkbox shows only its own kind of book (deleted 07, lent 03, issuable seven
            ' books) and is cleared before the next, so one filter is checked at a time.
            m.chkGeloeschte.Checked = True
            Assert.Equal("07", Shown(host))
            m.chkGeloeschte.Checked = False
            m.chkVerlieheneAnzeigen.Checked = True
            Assert.Equal("03", Shown(host))
            m.chkVerlieheneAnzeigen.Checked = False
            m.chkAusgebbareBuecher.Checked = True
            Assert.Equal("02,03,04,05,08,09,10", Shown(host))
            m.chkAusgebbareBuecher.Checked = False
            ' The room is removed in the table only, and the checkbox filters the rows already
            ' loaded. So 09 joins 10 only after the reload, and the count follows.
            host.ds.ExcecuteNonQuery("update T_BU_INVENTAR set RKV_ID = '' where ID = 9")
            m.chkRaumZuw.Checked = True
            Assert.Equal("10", Shown(host))
            m.cmdReload.PerformClick()
            Assert.Equal("09,10", Shown(host))
            Assert.Equal("Anzahl: 2", m.lblFilter.Text)
            ' The text filter narrows inside the room filter and survives a reload; dropping the
            ' room filter brings back 01, the other "manz" match, so the count stays 2.
            m.filterboxBuch.Text = "manz"
            Warte(400)
            Assert.Equal("09", Shown(host))
            m.cmdReload.PerformClick()
            Assert.Equal("09", Shown(host))
            m.chkRaumZuw.Checked = False
            Assert.Equal("01,09", Shown(host))
            Assert.Equal("Anzahl: 2", m.lblFilter.Text)
        End Using
    End Sub

    ''' <summary>The pickers' dates go into the SQL as dd.mm.yyyy with a time; only the dates count, both ends inclusive.</summary>
    <Fact>
    Public Sub DatumsfilterVergleichtNurDieTage()
        Using host As New TestHost()
            Dim m = host.Main
            ' Von is at 18:00 and Bis at 06:00 of one day. Compared with times the range would be
            ' empty, yet mode 1 finds 03, so only the days count.
            m.dtpFilterVon.Value = New Date(2024, 11, 20, 18, 0, 0)
            m.dtpFilterBis.Value = New Date(2024, 11, 20, 6, 0, 0)
            m.cmbFilter.SelectedValue = "1"
            Assert.Equal("03", Shown(host))
            m.cmbFilter.SelectedValue = "2"
            Assert.Equal("", Shown(host))
            m.dtpFilterBis.Value = New Date(2024, 12, 31)
            Assert.Equal("03", Shown(host))
            m.dtpFilterVon.Value = New Date(2024, 10, 1)
            m.cmbFilter.SelectedValue = "3"
            Assert.Equal("09", Shown(host))
        End Using
    End Sub

    <Fact>
    Public Sub TextfilterZeigtDieTrefferUndIhreAnzahl()
        Using host As New TestHost()
            host.Main.filterboxBuch.Text = "manz"
            Warte(400)
            Assert.Equal("01,09", Shown(host))
            Assert.Equal("Anzahl: 2", host.Main.lblFilter.Text)
            host.Main.cmdReload.PerformClick()
            Assert.Equal("01,09", Shown(host))
        End Using
    End Sub

    <Fact>
    Public Sub MarkierenAlleKeineUmkehrenUndKlick()
        Using host As New TestHost()
            Dim m = host.Main
            ' "x" appears only where SELECTED is the Boolean True, so DBNull and False both give
            ' "-"; grid order is kept because positions are checked.
            Dim marks = Function() String.Join("", m.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(True.Equals(CType(r.DataBoundItem, DataRowView)("SELECTED")), "x", "-")))
            m.mnuInvert.PerformClick()
            Assert.Equal("xxxxxxxxx", marks())
            m.mnuDeselectAll.PerformClick()
            Assert.Equal("---------", marks())
            ' OnCellClick is protected, so a click on the selection column of row index 1 is sent
            ' through reflection; only that row toggles, and the next invert flips each row on its
            ' own.
            m.dgInv.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.dgInv, {New DataGridViewCellEventArgs(m.colSelected.Index, 1)})
            Assert.Equal("-x-------", marks())
            m.mnuInvert.PerformClick()
            Assert.Equal("x-xxxxxxx", marks())
            m.mnuSelectAll.PerformClick()
            Assert.Equal("xxxxxxxxx", marks())
        End Using
    End Sub

    <Fact>
    Public Sub ZeilenAbschneidenUndZurueckholen()
        Using host As New TestHost()
            Dim m = host.Main
            Dim order = Function() String.Join(",", m.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString.Replace("BNR-00", "")))
            ' The unsorted order starts 01,10,03,04,08,05,02,09,06. With index 3 (04) current,
            ' mnuFirstLine drops the rows above it; then with index 2 (05) current, mnuLastLine
            ' drops those below, leaving 04,08,05.
            m.dgInv.CurrentCell = m.dgInv.Rows(3).Cells(1)
            m.mnuFirstLine.PerformClick()
            Assert.Equal("04,08,05,02,09,06", order())
            m.dgInv.CurrentCell = m.dgInv.Rows(2).Cells(1)
            m.mnuLastLine.PerformClick()
            Assert.Equal("04,08,05", order())
            m.mnuUncutLines.PerformClick()
            Assert.Equal("01,10,03,04,08,05,02,09,06", order())
        End Using
    End Sub

    ''' <summary>Level 100 sees all rows; 500 keeps those of a readable book or library location or of its groups; 600 those of its
    ''' groups' libraries and of readable locations without library. Categories go by the book's location.</summary>
    <Fact>
    Public Sub RechteAufZeilenJeGruppenstufe()
        For Each c In {({1, "01,02,03,04,05,06,08,09,10", "Geschichte,Kinderbuch,Pädagogik,Recht,Technik,Verwaltung"}),
                       ({2, "02,03,04,05,06,08,10", "Geschichte,Technik,Verwaltung"}), ({3, "01,02,06,08,09,10", "Geschichte"})}
            Using host As New TestHost(CInt(c(0)))
                Assert.Equal(c(1), Shown(host))
                ' The category table starts with the "Bitte wählen" row, then the distinct
                ' categories the user's rows allow.
                Assert.Equal("Bitte wählen," & c(2), String.Join(",", CType(host.Main.cmbFilterKategorie.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("distinctwert"))))
                Assert.Equal(c(0) = 3, host.Main.dtpFilterVon.Visible)
                Assert.Equal(c(0) = 1, host.Main.cmdEditBibliothek.Visible)
                Assert.Same(host.Main.cmnuKU, host.Main.dgInv.ContextMenuStrip)
            End Using
        Next
        ' A user without any policy has no read rights: only the no-rights label is left.
        Using host As New TestHost(9)
            Assert.Equal({host.Main.lblNoRights}, host.Main.panMain.Controls.Cast(Of Control))
        End Using
        ' Read without write rights: the grid loses its menu.
        Using host As New TestHost(2)
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' m_SecPolicy and ApplyRights are private. Write access is switched off through the
            ' field, and ApplyRights is run again so the controls follow the changed policy.
            GetType(BUMain).GetField("m_SecPolicy", flags).GetValue(host.Main).AllowWrite = False
            GetType(BUMain).GetMethod("ApplyRights", flags).Invoke(host.Main, Nothing)
            Assert.Null(host.Main.dgInv.ContextMenuStrip)
        End Using
    End Sub

    <Fact>
    Public Sub ZeileWaehlenZeigtDieDetails()
        Using host As New TestHost()
            Dim m = host.Main
            ' Index 6 of the initial order is 02, so BNR-0002 fills the ucDetails in
            ' panKUInv.Panel2.
            m.dgInv.CurrentCell = m.dgInv.Rows(6).Cells(1)
            Dim det = m.panKUInv.Panel2.Controls.OfType(Of ucDetails).First
            Assert.Equal("Handbuch Bibliotheksverwaltung", det.txtTitel.Text)
            Assert.Equal("BNR-0002", det.txtInventarNr.Text)
            Assert.Equal("3", det.lbAnzahlFreieBuecher.Text)
        End Using
    End Sub

End Class
