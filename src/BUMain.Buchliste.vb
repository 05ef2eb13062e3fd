' This partial class runs a book inventory view. It shows or hides controls by security level,
' fills the three filter combo boxes and loads the inventory grid. It also draws framed preview
' images for selected plan elements. LoadData is the main path: it reads the combo and checkbox
' state, builds and runs one SQL query over T_BU_INVENTAR and its joined tables, and drops rows
' the current user may not read. It then binds the rest to dgInv, whose SelectionChanged handler
' passes the chosen row to m_Details. SelectedGraphElementsChanged fills m_ImageCache and
' m_SelectCache, which ExternalDraw reads once it is registered as the "KUM" draw delegate.
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument
Imports ISH.ISH2DEngine
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.RKVView.CommonUIControls.Tools
Imports System.ComponentModel
Imports ISH.LROOESecurity
Imports ISH.PlugInLib
Imports ISH.BLL
Imports System.Collections.Generic


Partial Public Class BUMain
    Inherits AbstractPlugInUC

#Region "Berechtigung"

    ''' <summary>
    ''' Two policies decide visibility. m_SecPolicy covers read and write access and the library
    ''' edit button. m_SecPol_EingabeAusgabe's group level chooses between the date-range and
    ''' lent-only filter controls and the issuable-books checkbox. Any exception is logged and
    ''' shown, and controls already changed stay as they are.
    ''' </summary>
    Private Sub ApplyRights()

        Try
            ' Without read permission, the whole content of panMain is replaced by lblNoRights,
            ' and the header's help and report entries are hidden.
            If m_SecPolicy.AllowRead = False Then
                panMain.Controls.Clear()
                m_Header.ShowHelp = False
                m_Header.ShowReports = False
                panMain.Controls.Add(Me.lblNoRights)
            Else
                If m_SecPolicy.AllowRead = False Then
                    Me.dgInv.Visible = False
                    m_Header.ShowHelp = False
                End If
                ' A user who may read but not write loses the grid's context menu, so no actions
                ' are offered from it.
                If m_SecPolicy.AllowWrite = False Then
                    Me.dgInv.ContextMenuStrip = Nothing
                End If
            End If

            ' At group level 500 or below, only chkAusgebbareBuecher is offered. Above 500, the
            ' date filter, its labels and the lent-only checkbox appear instead.
            If m_SecPol_EingabeAusgabe.GroupLevel <= 500 Then
                Me.chkVerlieheneAnzeigen.Visible = False
                Me.FlowLayoutPanel3.Visible = False
                Me.Label1.Visible = False
                Me.Label2.Visible = False
                Me.dtpFilterBis.Visible = False
                Me.dtpFilterVon.Visible = False
                Me.chkAusgebbareBuecher.Visible = True
            Else
                Me.chkVerlieheneAnzeigen.Visible = True
                Me.FlowLayoutPanel3.Visible = True
                Me.Label1.Visible = True
                Me.Label2.Visible = True
                Me.dtpFilterBis.Visible = True
                Me.dtpFilterVon.Visible = True
                Me.chkAusgebbareBuecher.Visible = False
            End If

            ' Only group levels of 100 or below see the library edit button. The same threshold
            ' turns off row filtering by rights in LoadData.
            If m_SecPolicy.GroupLevel <= 100 Then
                Me.cmdEditBibliothek.Visible = True
            Else
                Me.cmdEditBibliothek.Visible = False
            End If

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Berechtigung " & vbNewLine & ex.Message, ex)
        End Try
    End Sub


#End Region

#Region "PluginBase-Methoden"

    ''' <summary>
    ''' Layout is suspended while the container form, grid and panels are set up. The container's
    ''' minimum size is this control's plus 10 px in width and 30 px in height, so 800x600 becomes
    ''' 810x630.
    ''' </summary>
    Private Sub InitializeControlState()

        SuspendLayout()

        'Init Container-Menu
        Me.ContainerFormMenu.Visible = False

        'MinimumSize setzen
        ContainerForm.MinimumSize = New Size(Me.MinimumSize.Width + 10, Me.MinimumSize.Height + 30)

        'Fenstericon setzen
        ContainerForm.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)

        'Eigene Datagrids anpassen
        Me.dgInv.AutoGenerateColumns = False
        ISH.RKVView.CommonUIControls.Tools.DataGridViewServiceProvider.Register(Me.dgInv)

        Me.tabMain.Visible = False
        Me.panKUInv.Visible = True
        Me.panNoDataSource.Visible = False

        ' Moving TabBucherPersonal and panNoDataSource into panMain lets BUMain_Resize centre
        ' panNoDataSource against panMain's width.
        Me.panMain.Controls.Add(Me.TabBucherPersonal)
        Me.panMain.Controls.Add(Me.panNoDataSource)

        ResumeLayout(True)

        ' This sizing runs after ResumeLayout(True), so Width and Height are the laid-out values.
        ' panMain then fills the rest of the control from its current left and top offsets.
        Me.panMain.Width = Me.Width - Me.panMain.Left
        Me.panMain.Height = Me.Height - Me.panMain.Top

        Me.panKUInv.Dock = DockStyle.Fill
    End Sub

    Private Sub ContainerFormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs)
    End Sub

    ''' <summary>
    ''' Each change of the active project runs CheckDataSource again.
    ''' </summary>
    Private Sub ActiveProjectChanged(sender As Object, e As ActiveProjectChangedEventArgs)
        CheckDataSource()
    End Sub


#End Region


#Region "Bücher Datenverarbeitung"

    ''' <summary>
    ''' Builds an in-memory list of three fixed date kinds with ids 1 to 3. LoadData maps them to
    ''' the verleihdatum, VorrRueckgabe and TatsRueckgabe columns.
    ''' </summary>
    Private Sub LoadComboFilter()
        Try
            Dim datumartTab As New DataTable()
            datumartTab.Columns.Add("ID")
            datumartTab.Columns.Add("Datumart")

            Dim newrow As DataRow

            newrow = datumartTab.NewRow
            ' Columns are created as "ID" and "Datumart" but written as "id" and "datumart".
            ' DataTable column lookup ignores case when the name is unambiguous, so both refer to
            ' the same columns.
            newrow("id") = 1
            newrow("datumart") = "Verleihdatum"
            datumartTab.Rows.Add(newrow)

            newrow = datumartTab.NewRow
            newrow("id") = 2
            newrow("datumart") = "vorr. Rückgabedatum"
            datumartTab.Rows.Add(newrow)

            newrow = datumartTab.NewRow
            newrow("id") = 3
            newrow("datumart") = "tats. Rückgabedatum"
            datumartTab.Rows.Add(newrow)


            ' LoadData adds a date condition only for SelectedValue 1, 2 or 3 and skips it for -1.
            ' Any other value on the placeholder row therefore adds no date filter either.
            ISH.BLL.FMCommon.InsertLeerzeileToDatatable(datumartTab, "id", "datumart", "Bitte wählen")

            cmbFilter.ValueMember = "id"
            cmbFilter.DisplayMember = "datumart"
            cmbFilter.DataSource = datumartTab

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(BUMain), "Fehler beim Befüllen der Filtercombo " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads distinct pairs of location and category for items that are not deleted and have a
    ''' non-empty category. The location column is kept only so per-location read rights can be
    ''' checked before the pairs are reduced to plain category names.
    ''' </summary>
    Private Sub LoadComboFilterKategorie()
        Try


            Dim qry As String = ""
            qry += "SELECT distinct BU.standort,kategorie as distinctwert" & ControlChars.CrLf
            qry += "FROM T_BU_INVENTAR AS BU" & ControlChars.CrLf
            qry += "left join t_liegenschaft as lieg on left(bu.standort,6)=lieg.liegid" & ControlChars.CrLf
            qry += "left join t_objekt as obj on left(bu.standort,10)=obj.liegid + '-' + obj.objid" & ControlChars.CrLf
            qry += "left join qrr_raum on bu.rkv_id=qrr_raum.rkv_id" & ControlChars.CrLf
            qry += "where Kategorie is not null and len(Kategorie) > 0" & ControlChars.CrLf
            qry += "and (del is null or del=0)" & ControlChars.CrLf
            qry += " order by kategorie"

            Dim myInvTable As DataTable = m_ds.RunQuery(qry)

            ' Above group level 100, a row is dropped when its location gives no read right or
            ' when the policy lookup throws. A category therefore stays only if at least one
            ' readable location uses it.
            If m_SecPolicy.GroupLevel > 100 Then

                Dim deleteList As New ArrayList
                Dim besitzer As LROOESecurityPolicy
                For Each row As DataRow In myInvTable.Rows
                    Try
                        besitzer = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("Standort") & "")
                        If besitzer.AllowRead = False Then
                            deleteList.Add(row)

                        End If
                    Catch ex As Exception
                        deleteList.Add(row)
                    End Try
                Next
                ' Removal happens in a second loop because removing rows from Rows inside the For
                ' Each over the same collection would break the enumeration.
                For Each row As DataRow In deleteList
                    myInvTable.Rows.Remove(row)
                Next
            End If

            ' The query is distinct over location and category, so a category used at two
            ' locations arrives twice. The list keeps only its first occurrence and so keeps the
            ' query's order by category.
            Dim _Data As New List(Of String)
            For Each Tablerow As DataRow In myInvTable.Rows
                If _Data.Contains(CStr(Tablerow("distinctwert"))) = False Then
                    _Data.Add(CStr(Tablerow("distinctwert")))
                End If

            Next
            ' Clone copies only the schema, so outTab has the same columns with just distinctwert
            ' filled. For example, rows (A, Roman), (B, Roman), (A, Sach) become Roman and Sach.
            Dim outTab As DataTable = myInvTable.Clone
            For Each element As String In _Data
                Dim row As DataRow = outTab.NewRow()
                row("distinctwert") = element
                outTab.Rows.Add(row)
            Next

            ' Füge einen leeren Eintrag am Anfang der Datentabelle hinzu
            ISH.BLL.FMCommon.InsertLeerzeileToDatatable(outTab, "distinctwert", "distinctwert", "Bitte wählen")

            ' Value and display are both the category text. This is why LoadData compares
            ' SelectedValue with the placeholder text "Bitte wählen" rather than with a number.
            cmbFilterKategorie.DisplayMember = "distinctwert"
            cmbFilterKategorie.ValueMember = "distinctwert"
            cmbFilterKategorie.DataSource = outTab

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Kategorie " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the type filter with distinct Typ values from T_BU_INVENTAR. Unlike the category
    ''' filter, no per-location rights check is applied.
    ''' </summary>
    Private Sub LoadComboFilterTyp()
        Try

            Dim _table As DataTable = FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "Typ", "T_BU_INVENTAR", "")

            ISH.BLL.FMCommon.InsertLeerzeileToDatatable(_table, "distinctwert", "distinctwert", "Bitte wählen")

            cmbFilterTyp.DisplayMember = "distinctwert"
            cmbFilterTyp.ValueMember = "distinctwert"
            cmbFilterTyp.DataSource = _table


        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Typ " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "External Draw"

    ''' <summary>
    ''' Cached images are disposed before the cache is cleared, because Image holds unmanaged GDI+
    ''' resources. Only elements with GewerkID 310 that yield an image enter m_SelectCache, so
    ''' ExternalDraw finds a cached image for each element it iterates.
    ''' </summary>
    Public Overrides Sub SelectedGraphElementsChanged(Elements As ISH.ISHCollections.ISHHashArrayList)
        For Each element As Image In m_ImageCache.Values
            element.Dispose()
        Next
        m_ImageCache.Clear()
        m_SelectCache.Clear()
        If Elements IsNot Nothing AndAlso Elements.Count > 0 Then
            For Each element As ISHGBase In Elements
                If element.GewerkID = 310 Then

                    'Cache füllen
                    Dim img As Image = M_Shared.ImageFromInventarNr(element.RKVId)
                    If img IsNot Nothing Then
                        m_ImageCache.Add(element.RKVId, img)
                        m_SelectCache.Add(element)
                    End If
                End If
            Next
        End If

        ' m_Details is told about every selection change, including an empty or Nothing selection.
        If m_Details IsNot Nothing Then
            m_Details.SelectedGraphElementsChanged(Elements)
        End If
    End Sub

    ''' <summary>
    ''' The delegate is registered under "KUM" with 99 only when the current XML document has a
    ''' graph document. Any exception is swallowed, and in that case no drawing is registered.
    ''' </summary>
    Private Sub RegisterExternalDelegate()
        Try
            If XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing = False Then
                Dim delExternalDraw As New ISHGDocument.ExternalDrawObjects(AddressOf Me.ExternalDraw)
                XMLDoc.CurrentXMLDoc.GraphDoc.SetExternalDrawObjectsDelegate("KUM", delExternalDraw, 99)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For each cached element, the plan position is turned into screen coordinates and a framed
    ''' image is drawn there. Drawing is skipped when there is no Graphics or nothing is selected.
    ''' </summary>
    Private Sub ExternalDraw(sender As Object, e As ExternalDrawObjectsEventArgs)
        If e.Graphics IsNot Nothing AndAlso m_SelectCache.Count > 0 Then

            Dim doc As ISHGDocument = XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc
            For Each element As ISHGBase In m_SelectCache
                Dim img As Image = m_ImageCache.Item(element.RKVId)

                Dim posBild As PointF = doc.TransformPoint(element)
                ' One clone is kept so the original transform can be restored after each element.
                ' This stops one element's rotation from carrying over to the next element or to
                ' other drawing on the same Graphics.
                Dim oldMatrix As Drawing2D.Matrix = e.Graphics.Transform.Clone
                Dim newMatrix As Drawing2D.Matrix = e.Graphics.Transform.Clone


                ' The image is 2.5 plan units wide, and its height keeps the image's aspect ratio.
                ' A 200x100 px image gives 2.5 by 1.25 units before TransformDist2d converts them
                ' to pixels.
                Dim szWidth As Integer = doc.TransformDist2d(2.5, 0)
                Dim szHeight As Integer = doc.TransformDist2d((2.5 / img.Width * img.Height), 0)
                Dim margin As Integer = doc.TransformDist2d(0.3, 0)

                ' The image starts 0.3 plan units right of and below the element's point. In
                ' screen coordinates Y grows downward.
                posBild.X = posBild.X + margin
                posBild.Y = posBild.Y + margin

                ' The image is rotated about its own top-left corner by the document rotation,
                ' converted to degrees, so it turns with the plan.
                newMatrix.RotateAt(doc.Rotation / 3.14 * 180, New PointF(posBild.X, posBild.Y))
                e.Graphics.Transform = newMatrix

                ' Five nested rectangles, drawn largest first, each shrink by one CountborderTicks
                ' per side. They leave bands of Brown, BurlyWood, LightYellow, BurlyWood and
                ' Brown. With the value 1, the frame reaches 5 px beyond the image on every side.
                Dim CountborderTicks As Integer = 1

                e.Graphics.FillRectangle(Brushes.Brown, posBild.X - 5 * CountborderTicks, posBild.Y - 5 * CountborderTicks, szWidth + 10 * CountborderTicks, szHeight + 10 * CountborderTicks)
                e.Graphics.FillRectangle(Brushes.BurlyWood, posBild.X - 4 * CountborderTicks, posBild.Y - 4 * CountborderTicks, szWidth + 8 * CountborderTicks, szHeight + 8 * CountborderTicks)
                e.Graphics.FillRectangle(Brushes.LightYellow, posBild.X - 3 * CountborderTicks, posBild.Y - 3 * CountborderTicks, szWidth + 6 * CountborderTicks, szHeight + 6 * CountborderTicks)
                e.Graphics.FillRectangle(Brushes.BurlyWood, posBild.X - 2 * CountborderTicks, posBild.Y - 2 * CountborderTicks, szWidth + 4 * CountborderTicks, szHeight + 4 * CountborderTicks)
                e.Graphics.FillRectangle(Brushes.Brown, posBild.X - 1 * CountborderTicks, posBild.Y - 1 * CountborderTicks, szWidth + 2 * CountborderTicks, szHeight + 2 * CountborderTicks)
                e.Graphics.DrawImage(img, posBild.X, posBild.Y, szWidth, szHeight)

                e.Graphics.Transform = oldMatrix

            Next
        End If
    End Sub

#End Region

#Region "Events und Funktionen"
    ''' <summary>
    ''' lblNoRights is centred in panMain. panNoDataSource is centred horizontally in panMain but
    ''' vertically against tpLiegList's height. With panMain 800 wide and a 200 px label, X is 300.
    ''' </summary>
    Private Sub BUMain_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        Me.panNoDataSource.Location = New Point(Me.panMain.Width / 2 - Me.panNoDataSource.Width / 2, Me.tpLiegList.Height / 2 - Me.panNoDataSource.Height / 2)
        Me.lblNoRights.Location = New Point(Me.panMain.Width / 2 - Me.lblNoRights.Width / 2, Me.panMain.Height / 2 - Me.lblNoRights.Height / 2)
    End Sub


    ''' <summary>
    ''' Opening the details pane gives panel 2 the details control's minimum height plus 5 px. For a
    ''' height of 900 and a minimum of 300, the splitter goes to 595. Panel2MinSize is set after the
    ''' splitter position.
    ''' </summary>
    Private Sub lnkDetails_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDetails.LinkClicked
        panKUInv.Panel2Collapsed = Not panKUInv.Panel2Collapsed

        If panKUInv.Panel2Collapsed = False Then
            panKUInv.SplitterDistance = panKUInv.Height - m_Details.MinimumSize.Height - 5
            panKUInv.Panel2MinSize = 400
            lnkDetails.Text = "Details ausblenden..."

        Else
            lnkDetails.Text = "Details einblenden..."
        End If
    End Sub

    ''' <summary>
    ''' The SelectionChanged handler is detached while the grid is rebound, so m_Details does not
    ''' get intermediate selections. It is attached again both at the end and in the Catch, so the
    ''' handler comes back on either path.
    ''' </summary>
    Private Sub LoadData()
        Try

            RemoveHandler Me.dgInv.SelectionChanged, AddressOf Me.dgInv_SelectionChanged

            Dim qry As String = ""
            ' raum_bez is the door number; when that is empty, the room book number; when both are
            ' empty, the room's rkv_id. For example, door '' and room book 'R12' give 'R12'.
            qry += "SELECT BU.*, lieg.wirtschaftskoerper + ', ' + IsNull(obj.bez,'') as Objekt_Bez, " & ControlChars.CrLf
            qry += "qrr_raum.tuersnr + " & ControlChars.CrLf
            qry += "case when len(qrr_raum.tuersnr)=0 then qrr_raum.raumbuchnummer else '' end + " & ControlChars.CrLf
            qry += "case when len(qrr_raum.tuersnr + qrr_raum.raumbuchnummer)=0 then qrr_raum.rkv_id else '' end as raum_bez," & ControlChars.CrLf
            qry += "lieg.wirtschaftskoerper + case when obj.bez is null then '' else ', ' + obj.bez end as StandortBez" & ControlChars.CrLf
            ' BuRKVID and BibRKVID feed the rights check below. rechtegruppen holds the library's
            ' semicolon-separated group ids.
            qry += ",bib.NAME as BibName,BU.Standort as BuRKVID,bib.LIEGID as BibRKVID,bib.rechtegruppen" & ControlChars.CrLf
            qry += "FROM T_BU_INVENTAR AS BU" & ControlChars.CrLf
            qry += "left join T_BU_BIBLIOTHEK bib on BU.BIBL_ID = bib.UID" & ControlChars.CrLf
            qry += "left join t_liegenschaft as lieg on left(bu.standort,6)=lieg.liegid" & ControlChars.CrLf
            qry += "left join t_objekt as obj on left(bu.standort,10)=obj.liegid + '-' + obj.objid" & ControlChars.CrLf
            qry += "left join qrr_raum on bu.rkv_id=qrr_raum.rkv_id" & ControlChars.CrLf
            ' "where 1=1" lets every optional condition below begin with "and" whichever of them
            ' are added.
            qry += "where 1=1 " & ControlChars.CrLf

            ' The ids 1 to 3 come from LoadComboFilter. Each applies the same inclusive date range
            ' to a different date column.
            If cmbFilter.SelectedValue <> -1 Then
                If cmbFilter.SelectedValue = 1 Then
                    ' The range is inclusive at both ends and compares dates only. Style 103
                    ' reads day/month/year, so the dates are written in that order.
                    qry += "and convert(date,verleihdatum,103) >= convert(date,'" & dtpFilterVon.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) and" & ControlChars.CrLf
                    qry += " convert(date,verleihdatum,103) <= convert(date,'" & dtpFilterBis.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) " & ControlChars.CrLf
                ElseIf cmbFilter.SelectedValue = 2 Then
                    qry += "and convert(date,VorrRueckgabe,103) >= convert(date,'" & dtpFilterVon.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) and" & ControlChars.CrLf
                    qry += " convert(date,VorrRueckgabe,103) <= convert(date,'" & dtpFilterBis.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) " & ControlChars.CrLf
                ElseIf cmbFilter.SelectedValue = 3 Then
                    qry += "and convert(date,TatsRueckgabe,103) >= convert(date,'" & dtpFilterVon.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) and" & ControlChars.CrLf
                    qry += " convert(date,TatsRueckgabe,103) <= convert(date,'" & dtpFilterBis.Value.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture) & "',103) " & ControlChars.CrLf
                End If

            End If


            ' Single quotes are doubled, so a value such as O'Brien stays inside the SQL string
            ' literal.
            If cmbFilterKategorie.SelectedValue <> "Bitte wählen" Then
                qry += " and kategorie='" & Replace(CStr(cmbFilterKategorie.SelectedValue), "'", "''") & "'" & ControlChars.CrLf
            End If

            If cmbFilterTyp.SelectedValue <> "Bitte wählen" Then
                If Not cmbFilter Is Nothing Then

                    qry += " and typ='" & Replace(CStr(cmbFilterTyp.SelectedValue), "'", "''") & "'" & ControlChars.CrLf
                End If
            End If


            ' The deleted checkbox switches between not-deleted rows (del null or 0) and deleted
            ' rows only. The two sets are never shown together.
            If chkGeloeschte.Checked = False Then
                'NIcht gelöschte Eingeben 
                qry += "and (del is null or del=0)" & ControlChars.CrLf
            Else
                ' gelöschte Eingeben 
                qry += "and del <> 0" & ControlChars.CrLf
            End If

            If chkVerlieheneAnzeigen.Checked = True Then
                qry += "and verliehen <> 0" & ControlChars.CrLf
            End If

            ' A book counts as issuable when its anzahl minus its T_BU_AUSGABE rows is above zero.
            ' With anzahl 3, three issues exclude it and two keep it.
            If chkAusgebbareBuecher.Checked = True Then
                qry += "and (bu.anzahl - (select count(*) from T_BU_AUSGABE aus where aus.BuchID=bu.id)) > 0" & ControlChars.CrLf
            End If

            qry += "order by BU.Titel, BU.InvNr"

            m_Inventar = m_ds.RunQuery(qry)

            ' At group level 100 or below, every row is kept. At 500, a row stays if the book's
            ' location or its library's location is readable, or if the user is in one of the
            ' library's groups. At 600, books without a library are checked by location and the
            ' rest by group membership. Other levels above 100 keep every row.
            If m_SecPolicy.GroupLevel > 100 Then
                Dim IsMemberOfGroup As Boolean = False
                Dim deleteList As New ArrayList
                ' grouplist is typed Object, so the Contains calls below are resolved at run time
                ' against what GetGroupIdsByUserID returns.
                Dim grouplist As Object = FMCommon.GetGroupIdsByUserID(m_ds, LROOESecurityProvider.CurrentUser.ID)
                For Each row As DataRow In m_Inventar.Rows
                    IsMemberOfGroup = False
                    'Standart
                    If m_SecPolicy.GroupLevel = 500 Then
                        Try
                            Dim besitzer As LROOESecurityPolicy
                            Dim bibbesitzer As LROOESecurityPolicy
                            besitzer = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BuRKVID") & "")
                            bibbesitzer = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BibRKVID") & "")
                            ' Empty entries are dropped, so "3;;7;" yields 3 and 7. A match with
                            ' any one group is enough.
                            For Each item As String In row("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                If grouplist.Contains(item) Then
                                    IsMemberOfGroup = True
                                    Exit For
                                End If
                            Next

                            If besitzer.AllowRead = False AndAlso bibbesitzer.AllowRead = False AndAlso IsMemberOfGroup = False Then
                                deleteList.Add(row)
                            End If

                        Catch ex As Exception
                            ' A failed policy lookup removes the row rather than showing it.
                            deleteList.Add(row)
                        End Try
                        'Bibliothek
                    ElseIf m_SecPolicy.GroupLevel = 600 Then
                        Try
                            If row("BIBL_ID").ToString = String.Empty Then
                                Dim besitzer As LROOESecurityPolicy
                                besitzer = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BuRKVID") & "")
                                If besitzer.AllowRead = False Then
                                    deleteList.Add(row)
                                End If
                            Else
                                For Each item As String In row("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                    If grouplist.Contains(item) Then
                                        IsMemberOfGroup = True
                                        Exit For
                                    End If
                                Next

                                If IsMemberOfGroup = False Then
                                    deleteList.Add(row)
                                End If
                            End If

                        Catch ex As Exception
                            deleteList.Add(row)
                        End Try
                    End If
                Next

                ' Rows are removed only after the loop, since removing them while enumerating
                ' m_Inventar.Rows would break the iteration.
                For Each row As DataRow In deleteList
                    m_Inventar.Rows.Remove(row)
                Next

            End If

            If Not m_Inventar Is Nothing Then
                ' AutoIncrement lets rows created in this table get an ID automatically.
                m_Inventar.Columns("ID").AutoIncrement = True

                ' SELECTED defaults to False for new rows. It and each joined or computed column
                ' get the Prefix "ISH", unlike the columns from T_BU_INVENTAR.
                m_Inventar.Columns.Add("SELECTED", GetType(Boolean)).Prefix = "ISH"
                m_Inventar.Columns("SELECTED").DefaultValue = False

                m_Inventar.Columns("RAUM_BEZ").Prefix = "ISH"
                m_Inventar.Columns("OBJEKT_BEZ").Prefix = "ISH"
                m_Inventar.Columns("STANDORTBEZ").Prefix = "ISH"
                m_Inventar.Columns("BibName").Prefix = "ISH"
                m_Inventar.Columns("BuRKVID").Prefix = "ISH"
                m_Inventar.Columns("BibRKVID").Prefix = "ISH"
                m_Inventar.Columns("rechtegruppen").Prefix = "ISH"

                If m_Inventar.Columns.Contains("STANDORTBEZ1") Then
                    m_Inventar.Columns("STANDORTBEZ1").Prefix = "ISH"
                End If

                ' AcceptChanges marks all current rows as unchanged, so later RowState checks see
                ' only edits made after loading.
                m_Inventar.AcceptChanges()
            End If

            ' Each grid column gets a checkable menu entry in cmnuFilter, named after the column
            ' and checked from the start.
            For Each col As DataGridViewColumn In dgInv.Columns
                ' Each column gets its entry once, however often the data is loaded.
                If cmnuFilter.Items.ContainsKey(col.Name) Then Continue For
                Dim iOpt As ToolStripMenuItem = cmnuFilter.Items.Add(col.HeaderText)
                iOpt.Name = col.Name
                iOpt.CheckOnClick = True
                iOpt.Checked = True
            Next

            Me.dgInv.DataSource = m_Inventar

            AddHandler Me.dgInv.SelectionChanged, AddressOf Me.dgInv_SelectionChanged
        Catch ex As Exception
            MsgBox("Fehler beim Laden der Buchdaten!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
            AddHandler Me.dgInv.SelectionChanged, AddressOf Me.dgInv_SelectionChanged
        End Try
    End Sub

    ''' <summary>
    ''' When chkRaumZuw is checked, the filter box keeps only rows whose RKV_ID is null or empty.
    ''' Nothing clears that restriction.
    ''' </summary>
    Private Sub FillList(Optional Filter As String = "", Optional CompareLike As Boolean = True)
        filterboxBuch.ManualFilter = If(chkRaumZuw.Checked, "IsNull(RKV_ID, '') = ''", Nothing)
        Me.dgInv.DataSource = m_Inventar
    End Sub

    ''' <summary>
    ''' Each single character is compared with Match, so a Match longer than one character never
    ''' counts. "a;b;c" with ";" gives 2. An empty or Nothing Str returns 0, because VB treats
    ''' Nothing as equal to String.Empty.
    ''' </summary>
    Private Function CharCount(Str As String, Match As String) As Integer
        If Not Str = String.Empty Then
            Dim Counter As Integer = 0
            For i As Integer = 0 To Str.Length - 1
                If Str.Substring(i, 1) = Match Then Counter += 1
            Next
            Return Counter
        End If
        Return 0
    End Function


    Private Sub dgInv_RowHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgInv.RowHeaderMouseClick

    End Sub


    ''' <summary>
    ''' The grid is bound to a DataTable, so DataBoundItem is a DataRowView. Its Row for the first
    ''' selected row goes to m_Details, and Nothing goes when no row is selected.
    ''' </summary>
    Private Sub dgInv_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgInv.SelectionChanged
        If dgInv.SelectedRows.Count > 0 Then
            Dim row As DataRowView = DirectCast(dgInv.SelectedRows(0).DataBoundItem, DataRowView)
            m_Details.SelectRow(row.Row)
        Else
            m_Details.SelectRow(Nothing)
        End If
    End Sub

    Private Sub dgInv_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgInv.DataError
        ' Setting ThrowException to False stops the grid from raising formatting or conversion
        ' errors for bad cell values; the error is dropped.
        e.ThrowException = False
    End Sub


#End Region

End Class
