Imports System.IO
Imports ISH.BLL.LROOE
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument

Public Class DokumenteTests

    ''' <summary>
    ''' Depth-first search of the control tree: returns c itself when it is a T, otherwise the first
    ''' match among its children in order, or Nothing. FirstOrDefault stops at the first hit.
    ''' </summary>
    Private Shared Function Finde(Of T As Control)(c As Control) As T
        If TypeOf c Is T Then Return CType(c, T)
        Return c.Controls.Cast(Of Control).Select(Function(k) Finde(Of T)(k)).FirstOrDefault(Function(k) k IsNot Nothing)
    End Function

    Private Shared Sub Klick(Link As LinkLabel)
        ' OnLinkClicked is protected, so it is invoked through reflection, raising LinkClicked as
        ' a user's click would; the event args carry no link.
        Link.GetType.GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    ''' <summary>Opens the details ("Details einblenden...") and returns them.</summary>
    Private Shared Function ZeigeDetails(host As TestHost) As ucDetails
        Klick(host.Main.lnkDetails)
        Return Finde(Of ucDetails)(host.Main)
    End Function

    ''' <summary>
    ''' Clears the grid selection first so only this row is selected, and returns its bound view;
    ''' later reads through it show columns changed after the call, such as RKV_ID.
    ''' </summary>
    Private Shared Function Waehle(host As TestHost, InvNr As String) As DataRowView
        Dim row = host.Main.dgInv.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString = InvNr)
        host.Main.dgInv.ClearSelection()
        row.Selected = True
        Return CType(row.DataBoundItem, DataRowView)
    End Function

    Private Shared Function Bild(host As TestHost) As Image
        Dim img = Finde(Of ucDetails)(host.Main).imgPreview
        ' The preview is filled in the background, so messages are pumped for up to five seconds;
        ' Nothing comes back if no picture arrives.
        Dim ende = Now.AddSeconds(5)
        Do While img.Image Is Nothing AndAlso Now < ende
            Application.DoEvents()
        Loop
        Return img.Image
    End Function

    Private Shared Function BildDatei(Farbe As Color, Name As String) As String
        ' Each call gets its own new temp folder, so the same file name can be made twice. The
        ' one-colour 40 × 60 picture is what the size and pixel checks look for.
        Dim pfad = Path.Combine(Path.GetTempPath, "GarlaRen-" & Guid.NewGuid.ToString)
        Directory.CreateDirectory(pfad)
        Using bmp As New Bitmap(40, 60)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Farbe)
            End Using
            bmp.Save(Path.Combine(pfad, Name), Imaging.ImageFormat.Png)
        End Using
        Return Path.Combine(pfad, Name)
    End Function

    <Fact>
    Public Sub StartLegtKategorieUndWoerterNurEinmalAn()
        Using host As New TestHost()
            ' Load is run once more; category 2085 must still exist once, with exactly the words
            ' 10 and 15.
            host.Main.BUMain_Load(Nothing, Nothing)
            Assert.Equal(1, CInt(host.ds.GetValue("select count(*) from T_HOST_DOC_CATEGORY where categoryid=2085")))
            Assert.Equal("10,15", String.Join(",", host.ds.RunQuery("select wid from T_HOST_DOC_WORD where categoryid=2085 order by wid").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        End Using
    End Sub

    <Fact>
    Public Sub DokumenteHinzufuegenLegtDasDokumentZumBuchAb()
        Using host As New TestHost()
            Waehle(host, "BNR-0005")
            Dim datei = BildDatei(Color.Blue, "Beleg.png")
            host.WhenShown(Of FDoc)(Sub(f)
                                        f.AddFile(datei)
                                        f.Close()
                                    End Sub)
            ZeigeDetails(host).cmdAddDokumente.PerformClick()
            ' A document added from the details is filed under category 2085, word 15 and an
            ' rkv_id of "Buecher-" plus the InvNr, whereas pictures use word 10 and the bare
            ' InvNr.
            Assert.Equal("Beleg.png", host.ds.GetValue("select filename from t_doc_ext where categoryid=2085 and wid=15 and rkv_id='Buecher-BNR-0005'"))
        End Using
    End Sub

    <Fact>
    Public Sub BildvorschauZeigtOeffnetLoeschtUndNimmtNeueBilder()
        Using host As New TestHost()
            Dim details = ZeigeDetails(host)
            ' The picture is loaded in the background but shown from the window's thread.
            Control.CheckForIllegalCrossThreadCalls = True
            details.tabMain.SelectedTab = details.tpImage
            Waehle(host, "BNR-0005")
            ' BNR-0005 has no picture, so the preview is empty at once; BNR-0002 has a 12 × 16
            ' one.
            Assert.Null(details.imgPreview.Image)
            Waehle(host, "BNR-0002")
            Assert.Equal(New Size(12, 16), Bild(host).Size)
            Dim geoeffnet = Path.Combine(Path.GetTempPath, "1_BNR-0002.png")
            ' The copy is deleted first, so its existence below proves this click wrote it even
            ' though no viewer could start.
            File.Delete(geoeffnet)
            ' Without xdg-open on the PATH no viewer starts: the host says so in a message box.
            Dim pfad = Environment.GetEnvironmentVariable("PATH")
            Environment.SetEnvironmentVariable("PATH", "")
            Klick(details.lnkOpenImage)
            Environment.SetEnvironmentVariable("PATH", pfad)
            Assert.True(File.Exists(geoeffnet))

            ' Deleting clears the preview and every t_doc_ext row of the book. The new 40 × 60
            ' picture below is shown and filed under word 10.
            details.cmdDeleteImage.PerformClick()
            Assert.Null(details.imgPreview.Image)
            Assert.Equal(0, CInt(host.ds.GetValue("select count(*) from t_doc_ext where rkv_id='BNR-0002'")))

            Dim datei = BildDatei(Color.Red, "Umschlag.png")
            host.WhenShown(Of FDoc)(Sub(f)
                                        f.AddFile(datei)
                                        f.Close()
                                    End Sub)
            details.cmdNewImage.PerformClick()
            Assert.Equal(New Size(40, 60), Bild(host).Size)
            Assert.Equal("Umschlag.png", host.ds.GetValue("select filename from t_doc_ext where categoryid=2085 and wid=10 and rkv_id='BNR-0002'"))
            Control.CheckForIllegalCrossThreadCalls = False
        End Using
    End Sub

    <Fact>
    Public Sub BildSchaltflaechenFolgenDerGruppenstufe()
        For Each fall In {(1, True), (2, False), (3, True)}
            Using host As New TestHost(fall.Item1)
                Dim details = ZeigeDetails(host)
                details.tabMain.SelectedTab = details.tpImage
                ' Visible reads False while any parent is hidden, so the tab is shown and messages
                ' pumped before the buttons are checked; cases 1 and 3 may change pictures, case 2
                ' may not.
                Application.DoEvents()
                Assert.Equal(fall.Item2, details.cmdNewImage.Visible)
                Assert.Equal(fall.Item2, details.cmdDeleteImage.Visible)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub RaumAusDemPlanZuweisen()
        Using host As New TestHost()
            Dim buch = Waehle(host, "BNR-0005")
            Dim details = ZeigeDetails(host)
            Dim doc = XMLDoc.CurrentXMLDoc.GraphDoc
            ' With an element whose GewerkID is 310 selected, cmdSetRoom stays off. Selecting the
            ' element of room 100001-001-001-0001 enables it, and assigning writes that key into
            ' the book's row and shows 1.01.
            doc.Select({doc.Elements.First(Function(e) e.GewerkID = 310)})
            Assert.False(details.cmdSetRoom.Enabled)
            doc.Select({doc.Elements.First(Function(e) e.RKVId = "100001-001-001-0001")})
            Assert.True(details.cmdSetRoom.Enabled)
            details.cmdSetRoom.PerformClick()
            Assert.Equal("100001-001-001-0001", buch("RKV_ID"))
            Assert.Equal("1.01", details.txtRaumId.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlanZeichnetBilderDerGewaehltenBuecherAusDemBildordner()
        Using host As New TestHost()
            Dim datei = BildDatei(Color.Red, "BNR-0002.png")
            host.ds.ExcecuteNonQuery("insert into T_HOST_SETTING values ('RKVView.Buechermanagement.ImagePath', @p)", {host.ds.GetNewParameter("p", Path.GetDirectoryName(datei))})
            Dim doc = XMLDoc.CurrentXMLDoc.GraphDoc
            Dim mitBild = doc.Elements.First(Function(e) e.RKVId = "BNR-0002")
            Dim ohneBild = doc.Elements.First(Function(e) e.RKVId = "BNR-0001")
            ' A pixel inside the picture, which is drawn 0.3 m into the element and 2.5 m wide.
            Dim Farbe = Function(el As ISHGBase)
                            Using bmp As New Bitmap(800, 400)
                                Using g = Graphics.FromImage(bmp)
                                    doc.Paint(g)
                                End Using
                                ' The sample point takes 40 pixels per plan unit in the 800 × 400
                                ' bitmap, one unit in from the element's corner: an element at X =
                                ' 2 is sampled at pixel column 120.
                                Return bmp.GetPixel(CInt((el.Bounds.X + 1) * 40), CInt((el.Bounds.Y + 1) * 40)).ToArgb
                            End Using
                        End Function
            doc.Select({mitBild, ohneBild})
            Assert.Equal(Color.Red.ToArgb, Farbe(mitBild))
            Assert.NotEqual(Color.Red.ToArgb, Farbe(ohneBild))

            ' Picture removed: a new XML document forgets it, the active project reads the folder again.
            File.Delete(datei)
            host.Main.XMLDocChanged(XMLDoc.CurrentXMLDoc)
            Assert.NotEqual(Color.Red.ToArgb, Farbe(mitBild))
            ' A fresh red file is copied back to the old path before the active project is set
            ' again.
            File.Copy(BildDatei(Color.Red, "BNR-0002.png"), datei)
            XMLProject.ActiveProject = XMLProject.ActiveProject
            Assert.Equal(Color.Red.ToArgb, Farbe(mitBild))
        End Using
    End Sub

    <Fact>
    Public Sub HilfeZeigtDasHilfezielDesPlugIns()
        Using host As New TestHost()
            ' The header's Hilfe button records the plug-in's help target and raises a message
            ' ending in "Hilfe".
            Finde(Of Layout.ucHeader)(host.Main).Controls.OfType(Of Button).First(Function(b) b.Text = "Hilfe").PerformClick()
            Assert.Equal("ms-its:hilfesystem.chm::/Buechermanagement.chm::/Buechermanagement.htm#BuchUeberschrift", ISH.PlugInLib.PlugInManager.LastHelpTarget)
            Assert.Contains(host.Messages, Function(m) m.EndsWith("Hilfe"))
        End Using
    End Sub

    <Fact>
    Public Sub LiegIdParserLaesstNurSechsZiffernDurch()
        Dim parser As ISH.Parsers.IParser = New LiegIdParser("Sechs Ziffern")
        ' Exactly six digits pass, as a String or as an Integer; five or seven digits, a letter,
        ' "" and Nothing fail. ErrorText is the text given to the constructor, and AllowNull is
        ' False.
        Assert.Equal({True, True, False, False, False, False, False}, {"100001", CObj(123456), "10001", "1000012", "10a001", "", Nothing}.Select(Function(v) parser.Parse(v)).ToArray)
        Assert.Equal("Sechs Ziffern", parser.ErrorText)
        Assert.False(parser.AllowNull)
    End Sub

End Class
