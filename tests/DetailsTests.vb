Public Class DetailsTests

    ''' <summary>Opens the details pane, selects the book with InvNr in the list and returns the details.</summary>
    Private Shared Function Waehle(host As TestHost, InvNr As String) As ucDetails
        host.Main.panKUInv.Panel2Collapsed = False
        host.Main.dgInv.ClearSelection()
        host.Main.dgInv.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString = InvNr).Selected = True
        Application.DoEvents()
        Return host.Main.panKUInv.Panel2.Controls.OfType(Of ucDetails).First
    End Function

    <Fact>
    Public Sub SpeichernSchreibtAlleFelder()
        Using host As New TestHost()
            Dim d = Waehle(host, "BNR-0001")
            d.tabMain.SelectedTab = d.tpDetails2
            Application.DoEvents()
            d.txtTitel.Text = "AVG Neu"
            d.cmbTyp.Text = "Broschüre"
            d.cmbKategorie.Text = "Verwaltung"
            d.cmbStatus.Text = "neu"
            d.cmbBibliothek.SelectedValue = New Guid("6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01")
            d.cmbKostenstellen.SelectedValue = "4800"
            d.dtAnkaufsDatum.Value = New Date(2025, 3, 4)
            d.txtVerlag.Text = "Verlag Österreich"
            d.cmdSave1.PerformClick()
            Dim r = host.ds.GetFirstRow("select * from T_BU_INVENTAR where ID=1")
            Assert.Equal({"AVG Neu", "Broschüre", "Verwaltung", "neu", "Verlag Österreich", "6b1f0c8e-2d47-4c1a-9e35-7a2b4c8d9e01", "4800", "2025-03-04"},
                         {r("Titel"), r("Typ"), r("Kategorie"), r("Status"), r("Verlag"), r("BIBL_ID").ToString, r("KostenID").ToString, Format(r("Ankaufsdatum"), "yyyy-MM-dd")})
            host.Main.cmdReload.PerformClick()
            d = Waehle(host, "BNR-0001")
            Assert.Equal({"AVG Neu", "Broschüre", "4800 Archiv", "Schulbibliothek Wels"}, {d.txtTitel.Text, d.cmbTyp.Text, d.cmbKostenstellen.Text, d.cmbBibliothek.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SpeichernLehntKeineZahlAb()
        Using host As New TestHost()
            Dim d = Waehle(host, "BNR-0001")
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
            Dim invNr = "", leerAbgelehnt = False
            host.WhenShown(Of Form)(Sub(f)
                                        Dim u = f.Controls.OfType(Of ucDetails).First
                                        invNr = u.txtInventarNr.Text
                                        u.txtAutor1.Text = "Neu Autor"
                                        u.OKButton.PerformClick()
                                        leerAbgelehnt = f.Visible AndAlso u.errPro.GetError(u.txtTitel) <> ""
                                        u.txtTitel.Text = "Neues Buch"
                                        u.tbAnzahlNeuAnlage.Value = 3
                                        u.chkBelegexemplar.Checked = True
                                        u.OKButton.PerformClick()
                                    End Sub)
            host.Main.mnuNew.PerformClick()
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
            Waehle(host, "BNR-0004")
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
            Waehle(host, "BNR-0005")
            host.WhenShown(Of FCopyBook)(Sub(f)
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
            Dim d = Waehle(host, "BNR-0005")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            d.CmdBuchAufteilung.PerformClick()
            Assert.Contains("Anzahl zu gering", String.Join("|", host.Messages))
            d = Waehle(host, "BNR-0002")
            d.tabMain.SelectedTab = d.tbVerrechnungsdaten
            d.CmdBuchAufteilung.PerformClick()
            ' a later save of the book keeps the new count
            d.tabMain.SelectedTab = d.tpOverview
            d.txtTitel.Text = "Handbuch BV"
            d.cmdSave.PerformClick()
            Assert.Equal(1L, host.ds.GetValue("select Anzahl from T_BU_INVENTAR where ID=2"))
            Assert.Equal(4L, host.ds.GetValue("select count(*) from T_BU_INVENTAR where Titel='Handbuch Bibliotheksverwaltung' and Anzahl=1 and ID>10"))
        End Using
    End Sub

    <Fact>
    Public Sub BuchAnkaufErhoehtAnzahlUndBelegexemplare()
        Using host As New TestHost()
            Dim d = Waehle(host, "BNR-0002")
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

End Class
