' Hands out copies of one inventory book to a person or to free text. The constructor loads the
' book's details, the current user and both combo boxes, then sets the provisional return date.
' Saving checks the amount and the recipient, then takes one of two paths. For Schenkung and
' Verkauf it lowers the stock directly and writes a history entry. For the other types it books
' each copy through DBLayer.BuchAusgabe and can open the "Ausgabe" report. Free entry and the
' report checkbox are coupled through chkFreieEingabe_CheckedChanged.
Imports System.Data.SqlClient
Imports ISH.BLL.LROOE
Imports ISH.PlugInLib
Imports LROOESecure
Public Class FBuchAusgabe
    ''' <summary>
    ''' Data source given by the caller; every database call and the report connection go through
    ''' it.
    ''' </summary>
    Dim m_ds As ISH.XMLStructure.ISHDataSource
    Dim m_BuchAutoID As Integer
    Sub New(ds As ISH.XMLStructure.ISHDataSource, BuchAutoId As Integer)
        Try
            InitializeComponent()
            m_ds = ds
            m_BuchAutoID = BuchAutoId
            LoadDaten()
            ' Runs after LoadDaten, so the return date is one month after whatever issue date is
            ' shown then; AddMonths moves the 31st to the last day of a shorter month.
            dtpVorlRueckgabeDatum.Value = dtpAusgabe.Value.AddMonths(1)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim New " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDaten()
        Try
            ' Only the first row is read; with no rows the title and the amount maximum keep their
            ' designer values.
            Dim tab = DBLayer.GetBuchDetaildaten(m_ds, m_BuchAutoID)
            If tab.Rows.Count > 0 Then
                With tab.Rows(0)
                    lbBuchtitel.Text = .Item("titel").ToString & "  (" & .Item("autor1").ToString & ")"
                    ' Caps the amount at the free copies; with 0 free only 0 can be entered, which
                    ' cmdSave_Click rejects.
                    tbAnzahl.Maximum = .Item("countFreieBuecher")
                    Label4.Text = "Anzahl (max: " & .Item("countFreieBuecher") & ")"
                End With
            End If
            lbAusgegebenVon.Text = LROOESecurityProvider.CurrentUser.Name
            ' Can set chkFreieEingabe, so its CheckedChanged handler may already run during
            ' loading.
            LoadComboVergabetyp()
            LoadcomboFreierText()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim Laden der Daten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadComboVergabetyp()

        Try

            Dim tab As New DataTable
            tab.Columns.Add("Anzeige")
            tab.Columns.Add("Wert", GetType(Integer))
            ' Each enum member becomes one row: Anzeige holds its name and Wert its integer value.
            For Each enumerr In [Enum].GetValues(GetType(EnumVergabetyp))
                Dim dr = tab.NewRow()
                dr("Anzeige") = enumerr
                ' The lowercase name still finds the Wert column, because DataTable column lookup
                ' ignores case when only one column matches.
                dr("wert") = CInt(enumerr)
                tab.Rows.Add(dr)
            Next
            cmbVergabetyp.DisplayMember = "Anzeige"
            cmbVergabetyp.ValueMember = "wert"
            cmbVergabetyp.DataSource = tab
            ' With this customer setting, Schenkung is preselected and free entry is switched on.
            ' That fires CheckedChanged, which unchecks and locks the report option.
            If ISH.PropertyService.[Get](Of String)("RKVView.Costumer", "TORTERIO") = "DRARALIO" Then
                cmbVergabetyp.SelectedValue = CInt(EnumVergabetyp.Schenkung)
                chkFreieEingabe.Checked = True
            End If

        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim Befüllen der Combo(Vergabetyp) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    Private Sub LoadcomboFreierText()
        Try
            ' cmdSave_Click reads the combo's Text, so whichever of these values is shown there is
            ' the one stored.
            Dim tab = DBLayer.GetDistinctFreieTexte(m_ds)
            cbFreieAusgabe.DisplayMember = "VergebenAnText"
            cbFreieAusgabe.DataSource = tab
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim Befüllen der Combo " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAusgabe_Click(sender As Object, e As EventArgs) Handles cmdAusgabe.Click
        Try
            Dim dlg As New ISH.BLL.FPersauswahl(m_ds, tbAusgabePers.Tag, 1, ISH.BLL.FPersauswahl.ExternalActions.None)
            dlg.ShowVirtuellePersonen = False
            dlg.StartPosition = FormStartPosition.CenterParent
            If dlg.ShowSelector(Nothing) = DialogResult.OK Then
                ' Tag keeps the selected PNRs for saving and the report, while Text keeps the
                ' names that the recipient check looks at.
                tbAusgabePers.Tag = dlg.PNRs
                tbAusgabePers.Text = dlg.Names
                ' Choosing a real person ends free entry, which through the handler turns the
                ' report back on and checks it.
                chkFreieEingabe.Checked = False
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim Auswählen der Person/Firma " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub chkFreieEingabe_CheckedChanged(sender As Object, e As EventArgs) Handles chkFreieEingabe.CheckedChanged
        ' Free text has no person number to fill the report, so the report is switched off and
        ' locked while free entry is on.
        If chkFreieEingabe.Checked Then
            cbFreieAusgabe.Enabled = True
            ckReport.Checked = False
            ckReport.Enabled = False
        Else
            cbFreieAusgabe.Enabled = False
            ckReport.Checked = True
            ckReport.Enabled = True
        End If
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If tbAnzahl.Value > 0 Then
                ' AndAlso binds tighter than OrElse: any person name passes, otherwise free entry
                ' must be on and the text must be non-empty once spaces are removed, so "   "
                ' fails.
                If tbAusgabePers.Text.ToString <> String.Empty OrElse chkFreieEingabe.Checked AndAlso cbFreieAusgabe.Text.ToString.Replace(" ", "") <> String.Empty Then
                    If cmbVergabetyp.SelectedValue = EnumVergabetyp.Schenkung OrElse cmbVergabetyp.SelectedValue = EnumVergabetyp.Verkauf Then
                        ' For Anzahl 2 as Schenkung this builds anzahl=anzahl-2 plus
                        ' anzahlverschenkt=isnull(anzahlverschenkt,0)+2, where isnull treats an
                        ' empty count as 0; Verkauf leaves out the second line.
                        Dim sql = "update t_bu_inventar set anzahl=anzahl-" & (tbAnzahl.Value) & vbNewLine
                        If cmbVergabetyp.SelectedValue = EnumVergabetyp.Schenkung Then
                            sql &= ",anzahlverschenkt=isnull(anzahlverschenkt,0)+" & tbAnzahl.Value & vbNewLine
                        End If
                        sql &= "where id=" & m_BuchAutoID
                        m_ds.ExcecuteNonQuery(sql)
                        'Buch ist nicht mehr im Inventar -> Es muss in der Historie vermerkt werden
                        'für Schenkung ist es im Grunde kein Problem ausgeliehen wird es nicht mehr, aber für Verkauf ist wichtig dass das Buch nicht mehr als im Inventar aufscheint
                        DBLayer.InsertBuchHistorie(m_ds, m_BuchAutoID, cmbVergabetyp.Text, chkFreieEingabe.Checked, cbFreieAusgabe.Text.ToString, tbAusgabePers.Tag, dtpAusgabe.Value, "Anzahl: " & tbAnzahl.Value & " " & tbAnmerkung.Text)


                        ' This path closes without offering the report, whatever ckReport shows.
                        MsgBox("Das Buch wurde ausgegeben (" & cmbVergabetyp.Text & ")" & vbNewLine &
                                "Die Anzahl der vorhandenen Bücher wurde reduziert", vbInformation)
                        Me.Close()
                    Else
                        Dim success = True
                        ' Each copy is booked with its own call, e.g. an Anzahl of 3 makes three
                        ' calls. success stays True only if every call returns True.
                        For i As Integer = 1 To Convert.ToInt32(tbAnzahl.Value)
                            ' Each call gets the same type, dates and recipient data; the
                            ' return-date checkbox state says whether the provisional date
                            ' applies.
                            If Not DBLayer.BuchAusgabe(m_ds, m_BuchAutoID,
                                                       chkFreieEingabe.Checked,
                                                       cbFreieAusgabe.Text.ToString,
                                                       tbAusgabePers.Tag,
                                                       tbAnmerkung.Text,
                                                       dtpAusgabe.Value,
                                                       cmbVergabetyp.SelectedValue,
                                                       dtpVorlRueckgabeDatum.Value,
                                                       dtpVorlRueckgabeDatum.Checked) Then
                                success = False
                            End If
                        Next
                        ' If any copy fails, no message is shown and the form stays open.
                        If success Then
                            MsgBox("Die Ausgabe war erfolgreich", vbInformation)

                            ' The report opens as its own window after this form is closed, using
                            ' values still held in its controls.
                            Me.Close()
                            If ckReport.CheckState = CheckState.Checked Then
                                Dim PersNrs(0) As String
                                PersNrs(0) = "000000-000-000"
                                Dim RepPath = PlugInManager.ReportsPath
                                Dim rptForm As New ISH.BLL.LROOE.FReports(RepPath, "BU", PersNrs, m_ds.Connection, "", LROOESecurityProvider.CurrentUser.Name, ReportWindowStyle.WindowNormal, EnumReportAusgabe.Bildschirm)
                                rptForm.Filter = FReports.FilterScope.ausserPersonalstelle 'nur zur Dummy Personalstelle setzen sonst Probleme mit dem Namen
                                ' Semicolons are removed from the PNR list and the result is
                                ' wrapped in quotes, so a Tag of "123;" becomes '123'.
                                rptForm.SQLParameters.Add("@PersNr", "'" & tbAusgabePers.Tag.Replace(";", "") & "'")
                                rptForm.SQLParameters.Add("@BuchID", m_BuchAutoID.ToString)
                                rptForm.ReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Anmerkung", tbAnmerkung.Text))
                                rptForm.ReportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("Anzahl", tbAnzahl.Value.ToString))
                                rptForm.SelectedReport = "Ausgabe"
                                ' Locks the viewer to the "Ausgabe" report chosen above.
                                rptForm.SelectReportEnabled = False
                                rptForm.Show()
                                rptForm.RunReport()
                            End If

                        End If
                    End If
                Else
                    ' Reached when no person is named and free entry is off or empty.
                    MsgBox("Es ist keine Person für die Ausgabe ein- bzw. angegeben.", vbInformation)
                End If
            Else
                ' Reached when the amount is 0, which includes books with no free copies.
                MsgBox("Sie haben keine Anzahl angegeben." & vbNewLine & " Es ist keine Ausgabe möglich.", vbInformation)
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchAusgabe), "Fehler beim der Ausgabe " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing the issue date does not move the provisional return date, which is set only in the
    ''' constructor.
    ''' </summary>
    Private Sub dtpAusgabe_ValueChanged(sender As Object, e As EventArgs) Handles dtpAusgabe.ValueChanged

    End Sub
End Class
