Imports ISH.BLL.LROOE

Public Class BerichteTests

    ''' <summary>The report window the last action opened.</summary>
    Private Shared Function Bericht() As FReports
        ' Taking the last open window means earlier report windows that are still open are
        ' ignored.
        Return Application.OpenForms.OfType(Of FReports).Last
    End Function

    Private Shared Function Spalte(f As FReports, Name As String) As String()
        ' The values come from the underlying table in row order, not from a sorted or filtered
        ' view.
        Return CType(f.Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(Name).ToString).ToArray
    End Function


    ''' <summary>Ticks the books and clicks the header's "Berichte..." button.</summary>
    Private Shared Function BerichteOeffnen(host As TestHost, ParamArray InvNr As String()) As FReports
        For Each r As DataGridViewRow In host.Main.dgInv.Rows
            ' Every bound row is set, so books from earlier calls are unticked. With no numbers
            ' given, all rows end up false.
            CType(r.DataBoundItem, DataRowView)("SELECTED") = InvNr.Contains(CType(r.DataBoundItem, DataRowView)("InvNr").ToString)
        Next
        ' The button is found by its text inside the header control of the top panel.
        host.Main.panTop.Controls.OfType(Of Layout.ucHeader).First.Controls.OfType(Of Button).First(Function(b) b.Text = "Berichte...").PerformClick()
        Return Bericht()
    End Function

    Private Shared Sub Knopf(f As FReports, Text As String)
        ' The window's buttons are searched by text in its first FlowLayoutPanel.
        f.Controls.OfType(Of FlowLayoutPanel).First.Controls.OfType(Of Button).First(Function(b) b.Text = Text).PerformClick()
    End Sub

    Private Shared Function Starten(f As FReports, Name As String) As String()
        f.SelectedReport = Name
        ' The report is picked by name and run, and its book numbers are returned for comparison.
        f.RunReport()
        Return Spalte(f, "InvNr")
    End Function

    <Fact>
    Public Sub KopfleisteOeffnetBerichtsfensterMitAngehaktenBuechern()
        ' f2 is declared outside the Using block so it can be checked after the host is disposed.
        Dim f2 As FReports
        Using host As New TestHost()
            Dim f1 = BerichteOeffnen(host, "BNR-0002", "BNR-0005")
            Assert.Equal({"BNR-0002", "BNR-0005"}, Starten(f1, "Buchliste(Auswahl)"))
            ' "Buchliste(Alle)" ignores the ticks and lists all 9 books.
            Assert.Equal(9, Starten(f1, "Buchliste(Alle)").Length)
            f2 = BerichteOeffnen(host)
            Assert.Empty(Starten(f2, "Buchliste(Auswahl)"))
            ' The main form's private window registry is read through reflection. It holds one
            ' entry per open report window.
            Dim fenster = CType(GetType(BUMain).GetField("m_ReportWindows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(host.Main), IDictionary)
            Assert.Equal(2, fenster.Count)
            Knopf(f2, "Anordnen")
            ' "Anordnen" places the second window to the right of the first, so its X equals the
            ' first window's width.
            Assert.Equal(f1.Width, f2.Location.X)
            f1.Close()
            ' Closing a report window removes its entry from the registry.
            Assert.Equal(1, fenster.Count)
        End Using
        ' Disposing the host also disposes the report window that was still open.
        Assert.True(f2.IsDisposed)
    End Sub

    <Fact>
    Public Sub AusgabeDrucktAusgabebestaetigung()
        Using host As New TestHost()
            Dim d = host.Details("BNR-0008")
            host.WhenShown(Of FBuchAusgabe)(Sub(f)
                                                ' The Tag holds the person number with its trailing
                                                ' semicolon. The ticked report makes the save open
                                                ' the "Ausgabe" report.
                                                f.tbAusgabePers.Tag = "1003;"
                                                f.tbAusgabePers.Text = "Berger Eva"
                                                f.ckReport.Checked = True
                                                f.cmdSave.PerformClick()
                                            End Sub)
            d.tabMain.SelectedTab = d.tabAusRueck
            d.cmdBuchAusgabe.PerformClick()
            Using f = Bericht()
                Assert.Equal("Ausgabe", f.SelectedReport)
                Assert.Equal({"BNR-0008"}, Spalte(f, "InvNr"))
                Assert.Equal({"Berger Eva"}, Spalte(f, "Person"))
                ' The parameters are compared in order: the remark, then the count.
                Assert.Equal({"Anmerkung", "Anzahl"}, f.ReportParameters.Select(Function(p) p.Name))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BuchhistorieZeigtDieHistorieDesBuches()
        Using host As New TestHost()
            host.Details("BNR-0002").cmdReportBuch.PerformClick()
            Using f = Bericht()
                ' The book's history rows appear in the report's order: two issues and the
                ' purchase.
                Assert.Equal({"Verleihung", "Verleihung", "Ankauf"}, Spalte(f, "Art"))
            End Using
        End Using
    End Sub

    Private Shared Sub PersonWaehlen(host As TestHost, Ausgegeben As String)
        Dim row = host.Main.dgPersonal.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("AusgegebenAn").ToString = Ausgegeben)
        row.Selected = True
        ' The first column other than colRueckgabe is clicked, so the click only selects the
        ' person and does not open the return dialog.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(host.Main.dgPersonal, {New DataGridViewCellEventArgs(host.Main.dgPersonal.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Name <> "colRueckgabe").Index, row.Index)})
    End Sub

    <Fact>
    Public Sub PersonenmenueZeigtAusgeborgteBuecher()
        Using host As New TestHost()
            PersonWaehlen(host, "Huber Anna")
            host.Main.cmnuReportAusgabePerson.PerformClick()
            Using f = Bericht()
                ' Both books of the person are listed, with book 6 before book 1.
                Assert.Equal({"BNR-0006", "BNR-0001"}, Spalte(f, "InvNr"))
            End Using
            PersonWaehlen(host, "Gemeinde Leonding")
            host.Main.cmnuReportAusgabePerson.PerformClick()
            Using f = Bericht()
                Assert.Equal({"BNR-0002"}, Spalte(f, "InvNr"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AusgabebestaetigungenFuerAngehakteAusgaben()
        Using host As New TestHost()
            PersonWaehlen(host, "Huber Anna")
            host.Main.AusgabebestätigungenAusdruckenToolStripMenuItem.PerformClick()
            Using f = Bericht()
                ' With no book ticked, the confirmation report is empty.
                Assert.Empty(Spalte(f, "InvNr"))
            End Using
            ' Ticking the report box of book 6 alone limits the next report to that book.
            host.Main.dgBuecherauflistung.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("BuchID") = 6).Cells("colCHKReport").Value = True
            host.Main.AusgabebestätigungenAusdruckenToolStripMenuItem.PerformClick()
            Using f = Bericht()
                Assert.Equal({"BNR-0006"}, Spalte(f, "InvNr"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BuchlistenNachRechtenGefiltert()
        Using host As New TestHost(2)
            Using f = BerichteOeffnen(host)
                ' The number passed to TestHost changes which of the 9 books the list shows: 7 in
                ' one case, 4 in the other.
                Assert.Equal({"BNR-0002", "BNR-0003", "BNR-0004", "BNR-0005", "BNR-0006", "BNR-0008", "BNR-0010"}, Starten(f, "Buchliste(Alle)"))
            End Using
        End Using
        Using host As New TestHost(3)
            Using f = BerichteOeffnen(host)
                Assert.Equal({"BNR-0001", "BNR-0002", "BNR-0008", "BNR-0009"}, Starten(f, "Buchliste(Alle)"))
            End Using
        End Using
    End Sub

    ''' <summary>True when the stored 1-bit image shows the QR code of Text.</summary>
    Private Shared Function IstQRCode(Bild As Byte(), Text As String) As Boolean
        ' The expected code is drawn at size 200 with no border, so the stored image must have the
        ' same size to match.
        Using stored As New Bitmap(New IO.MemoryStream(Bild)), expected As Bitmap = ISH.QRCode.QRCode.GetQRCode(Text, 200, ISH.QRCode.QRCode.BorderSize.None)
            If stored.Size <> expected.Size Then Return False
            ' Every third pixel in both directions is compared, so about one pixel in nine is
            ' checked. Each pixel counts as dark below brightness 0.5, which allows for the 1-bit
            ' format of the stored image.
            For y = 0 To stored.Height - 1 Step 3
                For x = 0 To stored.Width - 1 Step 3
                    If (stored.GetPixel(x, y).GetBrightness < 0.5) <> (expected.GetPixel(x, y).GetBrightness < 0.5) Then Return False
                Next
            Next
            Return True
        End Using
    End Function

    <Fact>
    Public Sub QRCodesMitUndOhneWebadresse()
        Using host As New TestHost()
            Using f = BerichteOeffnen(host, "BNR-0001")
                Starten(f, "QR-Code Buch")
                ' The first report must run without any message.
                Assert.Empty(host.Messages)
                ' The lambda reads the first row again on each call, since every run of a report
                ' replaces the grid's data source.
                Dim qr = Function() CType(CType(f.Grid.DataSource, DataTable).Rows(0)("InvQR"), Byte())
                Assert.True(IstQRCode(qr(), "BNR-0001"))
                Starten(f, "QRCode 24mm")
                ' While the web address setting exists, this report encodes a link that contains
                ' the book number.
                Assert.True(IstQRCode(qr(), "http://localhost/rkvview-web/#/goto?buch=BNR-0001"))
                host.ds.ExcecuteNonQuery("delete from T_HOST_SETTING where keyname='RKVView.Web.URL'")
                Starten(f, "QRCode 24mm")
                ' Without the setting, the report gives one message and falls back to the plain
                ' book number.
                Assert.Single(host.Messages)
                Assert.True(IstQRCode(qr(), "BNR-0001"))
            End Using
        End Using
    End Sub

End Class
