' Sets up the details control for one inventory row. The constructor wires the background worker,
' registers every tagged input control in a lookup keyed by its lower-cased tag, fills the
' selection lists and applies write rights, and in new mode it pre-fills the next number. On load,
' new mode moves the group boxes out of the tabs onto one page, and then the permission rules show
' or hide controls. SelectRow offers to save pending changes of the previous row, then copies each
' column of the new row into the control registered under that column name while m_EnableEvents is
' off. txt_Validating checks each edit against its column through CheckData.
Imports ISH.BLL.FMCommon
Imports ISH.XMLStructure
Imports ISH.BLL.FMKostenLayer
Imports ISH.PlugInLib
Imports LROOESecure
Imports ISH.ISH2DEngine.ISHGraphObjects

Partial Public Class ucDetails

#Region "Controls für das Data Binding"
    ''' <summary>
    ''' Maps the lower-cased Tag of each bound TextBox, ComboBox, DateTimePicker or CheckBox to its
    ''' control. The tag names the data column, so SelectRow and txt_Validating find controls by
    ''' column name. For a duplicate tag only the first control found is kept.
    ''' </summary>
    Private m_BoundControls As New Dictionary(Of String, Control)
    ''' <summary>
    ''' SelectRow clears this while it fills the controls and sets it back at the end. It also
    ''' returns at once while this is False.
    ''' </summary>
    Private m_EnableEvents As Boolean = True
    ''' <summary>
    ''' True when a new row is created from a template instead of an existing row being edited. It
    ''' changes the layout on load, the library list and the required-field checks.
    ''' </summary>
    Private m_ModeNew As Boolean = False
    ''' <summary>
    ''' Opens the document in the background. The constructor switches on progress reporting and
    ''' cancellation.
    ''' </summary>
    Private WithEvents m_bg As New ComponentModel.BackgroundWorker
#End Region

    ''' <summary>
    ''' ds supplies all queries and SecPol decides what the user may write. RowTemplate is only used
    ''' in new mode, as the row the inputs are bound to.
    ''' </summary>
    Public Sub New(ds As ISHDataSource, SecPol As LROOESecurityPolicy, ModeNew As Boolean, RowTemplate As DataRow, ByVal PluginManager As PlugInManager)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        m_bg.WorkerReportsProgress = True
        m_bg.WorkerSupportsCancellation = True

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AddHandler m_bg.DoWork, AddressOf DocumentOpenAsync
        AddHandler m_bg.RunWorkerCompleted, AddressOf DocumentOpenCompted
        AddHandler m_bg.ProgressChanged, AddressOf DocumentReportProgress

        dgAusgegeben.AutoGenerateColumns = False
        dgHistorie.AutoGenerateColumns = False
        m_ds = ds
        m_SecPol = SecPol
        ' A second policy for the issue and return area, read separately from SecPol.
        ' LoadBerechtigung uses its level to choose between the lend group and the issue/return
        ' tab.
        m_SecPol_EingabeAusgabe = LROOESecurityProvider.GetInheritedSecPolicy(BUMain.ProvidedName_EingabeAusgabe)
        m_ModeNew = ModeNew
        m_PlugInManager = PluginManager
        InitFields(Me)
        FillCombos()
        cmdSetRoom.Visible = m_SecPol.AllowWrite
        dtpVerleih.Visible = m_SecPol.AllowWrite
        dtpVorausRueckgabe.Visible = m_SecPol.AllowWrite
        dtpTatRueckgabe.Visible = m_SecPol.AllowWrite
        ' The image buttons need write access plus a group level of 200 or below, or exactly 600.
        ' For example, level 150 or 600 shows them, while 300 or 500 hides them.
        cmdNewImage.Visible = m_SecPol.AllowWrite And (m_SecPol.GroupLevel <= 200 Or m_SecPol.GroupLevel = 600)
        cmdDeleteImage.Visible = m_SecPol.AllowWrite And (m_SecPol.GroupLevel <= 200 Or m_SecPol.GroupLevel = 600)

        ' New mode drops the image tab and works on the template row.
        If ModeNew Then
            tabMain.TabPages.Remove(tpImage)
            m_Row = RowTemplate
            ' The next number is the highest Nr plus one, or 1 when MAX returns NULL on an empty
            ' table. For example, MAX 41 gives 42 and the inventory number BNR-0042.
            Dim maxid = m_ds.GetValue("SELECT MAX(Nr) FROM T_BU_INVENTAR")
            If maxid Is Nothing OrElse IsDBNull(maxid) Then
                maxid = 1
            Else
                maxid = Val(maxid) + 1
            End If

            txtInventarNr.Text = "BNR-" & Format(maxid, "0000")
            txtBuchNr.Text = maxid
            ' Green marks the fields that are pre-filled or required for a new entry.
            txtInventarNr.BackColor = Color.LightGreen
            txtBuchNr.BackColor = Color.LightGreen
            txtTitel.BackColor = Color.LightGreen
            txtTitel.Focus()
            cmdCancel.Visible = True
            ' Stores the library the list currently shows in the new row. In new mode that list
            ' has no 'keine Bibliothek' entry, so the row starts with a real library whenever any
            ' are listed.
            If cmbBibliothek.SelectedValue IsNot Nothing Then
                m_Row.Item("bibl_ID") = cmbBibliothek.SelectedValue
            End If
        End If
    End Sub

    Private Sub ucDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' New mode flattens all tab pages into one page. The group boxes are collected with a
            ' running vertical offset and re-added to the control itself.
            If m_ModeNew Then
                ' Layout is suspended on the parent form while controls are moved, and resumed
                ' after the buttons are placed.
                Me.ParentForm.SuspendLayout()
                'beim loaded event ist das control-height noch mit dem tpoverview-height identisch??
                Me.Height = 770
                tabMain.Visible = False
                Dim dic As New Dictionary(Of Control, Point)
                Dim currentheight = 0
                For Each tp As TabPage In tabMain.TabPages
                    For Each c As Control In tp.Controls
                        ' GrpVerleihen is left out. Each box keeps its X position and is stacked
                        ' 20 pixels below the previous one, so boxes of height 200 and 150 land at
                        ' Y 0 and 220.
                        If TypeOf c Is GroupBox AndAlso c.Name <> "GrpVerleihen" Then
                            dic.Add(c, New Point(c.Location.X, currentheight))
                            currentheight += c.Height + 20
                        End If
                    Next
                    ' Clearing happens only after the page's controls have been read, so the loop
                    ' is not disturbed. Any other controls on the page are dropped with it.
                    tp.Controls.Clear()
                Next

                ' Adding a box here takes it off its old parent, and its location is then set from
                ' the stored point.
                For Each k As Control In dic.Keys
                    Controls.Add(k)
                    k.Location = dic.Item(k)
                Next
                cmdBuyBuch.Visible = False
                CmdBuchAufteilung.Visible = False
                tbAnzahl.Visible = False
                tbAnzahlBelegexemplar.Visible = False
                Label32.Visible = False
                tbAnzahlNeuAnlage.Visible = True
                chkBelegexemplar.Visible = True
                ' A new entry starts with the purchase date unchecked and a count of 1.
                dtAnkaufsDatum.Checked = False
                m_Row.Item("anzahl") = 1
                ' Save and cancel are moved onto the control and pinned bottom right. Cancel sits
                ' 8 pixels from the right and 3 from the bottom, and save sits to its left with a
                ' 3 pixel gap.
                Controls.Add(cmdSave)
                Controls.Add(cmdCancel)
                ' Unter Mono sind die Gruppen höher und würden die Knöpfe verdecken.
                cmdSave.BringToFront()
                cmdCancel.BringToFront()
                cmdCancel.Location = New Point(Width - cmdCancel.Width - 8, Height - cmdCancel.Height - 3)
                cmdSave.Location = New Point(Width - cmdCancel.Width - cmdSave.Width - 11, Height - cmdCancel.Height - 3)
                Me.ParentForm.ResumeLayout()
            End If
            ' These run in both modes, after any layout change.
            LoadBerechtigung()
            LoadStrukturAusgabeRueckgabe()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, so inputs inside group boxes and tab pages are
    ''' registered too. The two lending date pickers are registered but get no validation or change
    ''' handlers, so edits there bypass txt_Validating.
    ''' </summary>
    Private Sub InitFields(ctrl As Control)
        For Each c As Control In ctrl.Controls
            If c.Controls.Count > 0 Then
                InitFields(c)
            End If

            If Not (TypeOf c Is TextBox) AndAlso Not (TypeOf c Is ComboBox) AndAlso Not (TypeOf c Is DateTimePicker) AndAlso Not (TypeOf c Is CheckBox) Then
                Continue For
            End If
            ' In VB string comparison a Tag of Nothing also equals String.Empty, so untagged
            ' controls are skipped as well.
            If c.Tag = String.Empty Then
                Continue For
            End If
            If Not m_BoundControls.ContainsKey(c.Tag.ToString.ToLower) Then
                m_BoundControls.Add(c.Tag.ToString.ToLower, c)
                If c.Name <> "dtpTatRueckgabe" AndAlso c.Name <> "dtpVerleih" Then
                    AddHandler c.Validating, AddressOf txt_Validating
                    AddHandler c.TextChanged, AddressOf txt_TextChanged
                    ' Unter Mono melden Auswahl und Datum keine Textänderung.
                    If TypeOf c Is ComboBox Then AddHandler CType(c, ComboBox).SelectedIndexChanged, AddressOf txt_TextChanged
                    If TypeOf c Is DateTimePicker Then AddHandler CType(c, DateTimePicker).ValueChanged, AddressOf txt_TextChanged
                End If

            End If
        Next
    End Sub

    Private Sub FillCombos()
        Try
            ' Each location entry pairs the key 'liegid-objid' with the text 'wirtschaftskoerper,
            ' bez'.
            Dim query As String = "select obj.liegid + '-' + obj.objid as objid , lieg.wirtschaftskoerper + ', ' + obj.bez as objekt from t_liegenschaft as lieg" & vbCrLf
            query &= "inner join t_objekt as obj on lieg.liegid = obj.liegid" & vbCrLf
            query &= "order by wirtschaftskoerper,bez" & vbCrLf
            Dim dt_ident As DataTable = m_ds.RunQuery(query)
            'filter für mandantentrennung und berechtigung
            If m_SecPol.GroupLevel > 100 Then
                ' Users above group level 100 keep only objects whose policy allows reading. The
                ' loop runs backwards so that RemoveAt does not skip the row after a removed one.
                For i = dt_ident.Rows.Count - 1 To 0 Step -1
                    Dim r = dt_ident.Rows(i)
                    Dim sp As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(BUMain.ProvidedName, r.Item("objid").ToString)
                    If Not sp.AllowRead Then
                        dt_ident.Rows.RemoveAt(i)
                    End If
                Next
            End If
            ' The empty-key entry is inserted after filtering, so it always stays first and a row
            ' without a location can still be shown.
            Dim r1 = dt_ident.NewRow
            r1.Item("objid") = ""
            r1.Item("objekt") = "kein Standort zugewiesen!"
            dt_ident.Rows.InsertAt(r1, 0)
            cmbStandort.DisplayMember = "objekt"
            cmbStandort.ValueMember = "objid"
            cmbStandort.DataSource = dt_ident

            FillComboBibliothek(cmbBibliothek)
            FillComboDistinct("Typ", "T_BU_INVENTAR", cmbTyp)
            FillComboDistinct("Kategorie", "T_BU_INVENTAR", cmbKategorie)
            FillComboDistinct("Status", "T_BU_INVENTAR", cmbStatus)
            LoadComboKostenstelle()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler beim Befüllen der Auswahllisten " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a list with the values already stored in the column, sorted by the DataView. The
    ''' Len(...)&gt;0 filter drops NULL and empty values. Items are added directly rather than
    ''' through DataSource, so SelectRow sets these lists by text, and for a NULL column it selects
    ''' 'keine Auswahl'.
    ''' </summary>
    Private Sub FillComboDistinct(Field As String, Table As String, Cmb As ComboBox)
        Try
            Dim dt As DataTable
            dt = m_ds.RunQuery("SELECT DISTINCT " & Field & " FROM " & Table)
            ISH.BLL.FMCommon.InsertLeerzeileToDatatable(dt, Field, Field, "keine Auswahl")
            Dim dv As New DataView(dt, "Len(" & Field & ")>0", Field, DataViewRowState.CurrentRows)
            Cmb.Items.Clear()
            For Each z As DataRowView In dv
                Cmb.Items.Add(z.Item(Field))
            Next
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler beim Befüllen der Auswahl " & Field & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' From group level 500 up, a library stays in the list only if its location policy allows
    ''' reading or one of its ';'-separated rights groups is among the user's group ids. For
    ''' example, 'A;B' with user groups {B} keeps the row. Rows are marked with Delete inside the
    ''' loop and removed by AcceptChanges afterwards.
    ''' </summary>
    Private Sub FillComboBibliothek(Cmb As ComboBox)
        Try
            Cmb.DataSource = Nothing
            Dim dt As DataTable = m_ds.RunQuery("SELECT UID,NAME,liegid,rechtegruppen FROM T_BU_BIBLIOTHEK order by NAME")

            If Not dt Is Nothing Then
                Dim can_read As Boolean = False
                If m_SecPol.GroupLevel >= 500 Then
                    Dim ids = ISH.BLL.FMCommon.GetGroupIdsByUserID(m_ds, LROOESecurityProvider.CurrentUser.ID)
                    For Each r As DataRow In dt.Rows
                        Dim sp As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(BUMain.ProvidedName, r.Item("liegid") & "")
                        Dim bibl_groups As String() = r.Item("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                        can_read = False
                        For Each z In bibl_groups
                            If ids.Contains(z) Then
                                can_read = True
                            End If
                        Next
                        If sp.AllowRead = False AndAlso can_read = False Then
                            r.Delete()
                        End If
                    Next
                End If
                dt.AcceptChanges()

                ' Existing rows get a 'keine Bibliothek' entry with Guid.Empty at the top.
                ' SelectRow selects this entry for a NULL bibl_ID.
                If Not m_ModeNew Then
                    Dim r = dt.NewRow
                    r("uid") = Guid.Empty
                    r("name") = "keine Bibliothek"
                    dt.Rows.InsertAt(r, 0)
                End If
                Cmb.ValueMember = "uid"
                Cmb.DisplayMember = "name"
                Cmb.DataSource = dt
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler beim laden der Bibliotheken.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Level 100 or below unlocks the lend and return save buttons, the deleted flag and splitting,
    ''' while higher levels hide the flag and disable splitting. From level 500 up the library is
    ''' fixed on existing rows. The issue/return policy decides which lending interface remains:
    ''' level 500 or below hides the lend group, and above that the issue/return tab is removed.
    ''' </summary>
    Private Sub LoadBerechtigung()

        Try
            If m_SecPol.GroupLevel <= 100 Then
                cmdVerleihenSave.Visible = True
                cmdRueckgabeSave.Visible = True
                chkGeloescht.Visible = True
                CmdBuchAufteilung.Enabled = True
            Else
                chkGeloescht.Visible = False
                CmdBuchAufteilung.Enabled = False
            End If

            If m_SecPol.GroupLevel >= 500 AndAlso m_ModeNew = False Then
                cmbBibliothek.Enabled = False
            Else
                cmbBibliothek.Enabled = True
            End If

            If m_SecPol_EingabeAusgabe.GroupLevel <= 500 Then
                GrpVerleihen.Visible = False
            Else
                tabMain.TabPages.Remove(tabAusRueck)
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Berechtigung " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The empty first entry lets a row without a cost centre show a blank selection.
    ''' </summary>
    Private Sub LoadComboKostenstelle()
        Try
            Dim dt = GetAlleKostenstellen(m_ds, False)
            cmbKostenstellen.DisplayMember = "bezLang"
            cmbKostenstellen.ValueMember = "kostenid"
            InsertLeerzeileToDatatable(dt, "kostenid", "bezlang", "")
            cmbKostenstellen.DataSource = dt

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler beim Befüllen der Kostenstelle " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows dr in the bound controls, or clears and disables them for Nothing. Unsaved changes of
    ''' the previous row may first be saved through the save button of the visible tab. That row is
    ''' then rolled back either way, so any change not saved is discarded.
    ''' </summary>
    Public Sub SelectRow(dr As DataRow)
        ' Returns without doing anything while an earlier call is still filling the controls.
        If Not m_EnableEvents Then Return

        dtpVerleih.Checked = False
        dtpTatRueckgabe.Checked = False
        dtpVorausRueckgabe.Checked = False
        Try
            m_EnableEvents = False

            If m_Row IsNot Nothing Then
                ' Only users with write access are asked, and only when the row state is anything
                ' other than Unchanged.
                If m_SecPol.AllowWrite AndAlso m_Row.RowState <> DataRowState.Unchanged Then
                    If MsgBox("Sie haben Daten verändert die noch nicht gespeichert wurden! Wollen Sie die Daten jetzt speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Speichern...") = MsgBoxResult.Yes Then
                        If tabMain.SelectedTab Is tpOverview Then
                            cmdSave.PerformClick()
                        ElseIf tabMain.SelectedTab Is tpDetails2 Then
                            cmdSave1.PerformClick()
                        Else
                            cmdSave_Click(Me, Nothing)
                        End If
                    End If
                End If
                m_Row.RejectChanges()
                m_Row.CancelEdit()
            End If

            If dr Is Nothing Then
                m_Row = Nothing
                ' Each combo also has its selected value cleared, so no earlier choice stays
                ' visible.
                For Each c As Control In m_BoundControls.Values
                    c.Text = ""
                    If TypeOf c Is ComboBox Then
                        CType(c, ComboBox).SelectedValue = ""
                    End If
                Next
                imgPreview.Image = Nothing
                lblNoImFound.Visible = False
                cmdRoomSelect.Enabled = False

                'Folgende Zeile aktivieren, wenn der Bereich nicht klickbar sein soll,
                'zB weil es keinen Buchdatensatz gibt.
                tabMain.Enabled = False


            Else
                tabMain.Enabled = True

                ' Columns are matched to controls by lower-cased name, and columns without a
                ' registered control are skipped.
                For Each c As DataColumn In dr.Table.Columns
                    If m_BoundControls.ContainsKey(c.ColumnName.ToLower) Then
                        Dim ctrl As Control = m_BoundControls(c.ColumnName.ToLower)
                        If IsDBNull(dr(c.ColumnName)) Then
                            ' A NULL del counts as not deleted and enables issue, return and buy.
                            If c.ColumnName = "del" Then
                                chkGeloescht.Checked = False
                                chkGeloescht.Text = "Gelöscht"
                                cmdBuchAusgabe.Enabled = True
                                cmdBuchRueckgabe.Enabled = True
                                cmdBuyBuch.Enabled = True
                            Else
                                ctrl.Text = ""
                                If ctrl Is cmbBibliothek Then
                                    cmbBibliothek.SelectedValue = Guid.Empty
                                ElseIf ctrl Is cmbKategorie Then
                                    cmbKategorie.SelectedItem = "keine Auswahl"
                                ElseIf ctrl Is cmbTyp Then
                                    cmbTyp.SelectedItem = "keine Auswahl"
                                ElseIf ctrl Is cmbStatus Then
                                    cmbStatus.SelectedItem = "keine Auswahl"
                                ElseIf TypeOf ctrl Is DateTimePicker Then
                                    CType(ctrl, DateTimePicker).Checked = False
                                End If

                            End If
                        Else
                            ' Date columns shown in a TextBox use the dd.MM.yyyy format, and all
                            ' other types use ToString.
                            If TypeOf ctrl Is TextBox Then
                                If c.DataType.Name = GetType(DateTime).Name Then
                                    ctrl.Text = Format(dr(c.ColumnName), "dd.MM.yyyy")
                                Else
                                    ctrl.Text = dr(c.ColumnName).ToString
                                End If
                            ElseIf TypeOf ctrl Is ComboBox Then
                                Dim tmp = CType(ctrl, ComboBox)
                                ' Data-bound lists are set by value. If the value is not in the
                                ' list, SelectedValue stays Nothing and the raw value is written
                                ' as text instead.
                                If tmp.DataSource IsNot Nothing Then
                                    tmp.SelectedValue = IIf(IsDBNull(dr(c.ColumnName)), "", dr(c.ColumnName))
                                    If tmp.SelectedValue Is Nothing Then
                                        tmp.Text = dr(c.ColumnName).ToString
                                    End If
                                Else
                                    tmp.Text = IIf(IsDBNull(dr(c.ColumnName)), "", dr(c.ColumnName))
                                End If
                            ElseIf TypeOf ctrl Is DateTimePicker Then
                                Dim tmp = CType(ctrl, DateTimePicker)
                                ' Mono liest Text nur im kurzen Datumsformat, ein Wert mit Uhrzeit scheitert dort.
                                tmp.Value = dr(c.ColumnName)
                                ' Checked marks the date as present. NULL dates were unchecked in
                                ' the branch above.
                                tmp.Checked = True
                            ElseIf TypeOf ctrl Is CheckBox Then
                                Dim tmp = CType(ctrl, CheckBox)
                                tmp.Text = "Gelöscht"
                                ' Every bound CheckBox gets the caption 'Gelöscht', and its value
                                ' is taken from the column directly.
                                tmp.Checked = dr(c.ColumnName)
                            End If
                            If c.ColumnName = "del" Then
                                ' A deleted row locks issue, return and buy.
                                If dr(c.ColumnName) = True Then
                                    cmdBuchAusgabe.Enabled = False
                                    cmdBuchRueckgabe.Enabled = False
                                    cmdBuyBuch.Enabled = False
                                Else
                                    cmdBuchAusgabe.Enabled = True
                                    cmdBuchRueckgabe.Enabled = True
                                    cmdBuyBuch.Enabled = True
                                End If
                            End If

                        End If
                    End If
                Next
                ' Room selection needs a location, so an empty STANDORT disables it.
                cmdRoomSelect.Enabled = (dr.Item("STANDORT").ToString.Length > 0)

                If dr("RKV_ID").ToString <> String.Empty Then
                    ' The stored room id is shown as its description from GetRaumBez.
                    txtRaumId.Text = GetRaumBez(dr("RKV_ID").ToString)
                End If


                'Btn verleihen freigeben / verleihung durchführen deaktivieren

                If IsDBNull(dr("verliehen")) OrElse dr("verliehen") = False Then
                    ' Not lent (NULL or False): lending is allowed and return is not. The
                    ' actual-return picker only shows whether a return date exists.
                    dtpVerleih.Checked = False
                    cmdVerleihen.Enabled = True
                    If IsDBNull(dr("tatsrueckgabe")) Then
                        dtpTatRueckgabe.Checked = False
                        cmdRueckgabe.Enabled = False
                    Else
                        dtpTatRueckgabe.Checked = True
                        cmdRueckgabe.Enabled = False
                    End If


                Else
                    ' Lent: only return is allowed. The lend date is shown as set and the
                    ' actual-return date is cleared.
                    dtpTatRueckgabe.Checked = False
                    cmdRueckgabe.Enabled = True
                    dtpVerleih.Checked = True
                    cmdVerleihen.Enabled = False
                End If

                ' m_Row is set before OpenDocument. Both save buttons start disabled because the
                ' freshly loaded row has no changes yet.
                m_Row = dr
                OpenDocument()
                cmdSave.Enabled = False
                cmdSave1.Enabled = False

            End If

            m_Row = dr
            ' The free copy count and the issue list are loaded only for a real row.
            If m_Row IsNot Nothing Then

                LoadAnzahlFreieBucher()
                LoadDatenTabelleAusgaben()
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ucDetails), "Fehler bei der RowSelection " & vbCrLf & ex.Message, ex)
        End Try
        ' This is re-enabled after the Try, so an exception does not leave SelectRow blocked.
        m_EnableEvents = True
    End Sub

    Public Sub SelectedGraphElementsChanged(Elements As ISH.ISHCollections.ISHHashArrayList)
        ' Room assignment is enabled only for users with write access, and only when exactly one
        ' graphic element is selected and its GewerkID is 49.
        If Elements.Count = 1 AndAlso CType(Elements(0), ISHGBase).GewerkID = 49 Then
            cmdSetRoom.Enabled = m_SecPol.AllowWrite
        Else
            cmdSetRoom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user leaves a bound input. The text is checked by CheckData against the row's
    ''' column with the same tag. A non-empty message is shown by the error provider and cancels the
    ''' validation, which keeps focus on the field.
    ''' </summary>
    Private Sub txt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If TypeOf sender Is Control Then
            Dim ctrl As Control = CType(sender, Control)

            'Standardprüfung Anzeigename
            If m_BoundControls.ContainsKey(ctrl.Tag.ToString.ToLower) Then
                If Not m_Row Is Nothing AndAlso m_Row.Table.Columns.Contains(ctrl.Tag) Then
                    Dim wert As String = ctrl.Text
                    Dim err As String = CheckData(wert, m_Row.Table.Columns(ctrl.Tag))

                    errPro.SetError(CType(sender, Control), err)
                    e.Cancel = (err <> String.Empty)
                End If
            End If

            If m_ModeNew Then
                ' In new mode the inventory number and the title must not be empty.
                If ctrl.Name = txtInventarNr.Name OrElse ctrl.Name = txtTitel.Name Then
                    If ctrl.Text = String.Empty Then
                        errPro.SetError(ctrl, "Feld muß ausgefüllt werden!")
                        e.Cancel = True
                    ElseIf Not e.Cancel Then
                        errPro.SetError(ctrl, String.Empty)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub cmb_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If TypeOf sender Is Control Then
            Dim ctrl As Control = CType(sender, Control)

            'Standardprüfung Anzeigename
            If m_BoundControls.ContainsKey(ctrl.Tag.ToString.ToLower) Then
                Dim cmb As ComboBox = CType(sender, ComboBox)
            End If
        End If
    End Sub

End Class
