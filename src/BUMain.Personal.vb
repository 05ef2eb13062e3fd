' Sets up and fills two linked grids: people who currently hold handed-out books, and the books
' handed out to the selected person. LoadDatenPersonal fetches the people table and, for some
' group levels, drops rows whose semicolon-separated group list shares no entry with the current
' user's groups before binding it. Clicking a person row reloads the book grid through
' LoadDetaildatenZuPerson, and a click on the image column first opens the return dialog. The
' report and return handlers read the first selected person row, and several handlers look up
' columns by the names LoadStrukturPersonal creates, so that setup has to run first.
Imports System.Data.SqlClient
Imports ISH

Partial Public Class BUMain
    Inherits ISH.PlugInLib.AbstractPlugInUC

#Region "Personal"
    Private Sub LoadStrukturPersonal()
        Try
            ' dgPersonal_CellClick compares the clicked column's name with "colRueckgabe" to
            ' decide whether to open the return dialog, so this name and that check must stay in
            ' sync.
            BLL.FMCommon.AddImageColumnToDG(dgPersonal, "colRueckgabe", My.Resources.BuchRueckgabe, 80)
            dgPersonal.Columns("colRueckgabe").HeaderText = "Rückgabe"

            ' Only AusgegebenAn is shown as a column; the handlers read valuemember and
            ' vergebenAnText from the row's bound DataRowView instead.
            BLL.FMCommon.AddTextboxColumnToDG(dgPersonal, "colIdent", "Person", "AusgegebenAn", 100, 200, DataGridViewAutoSizeColumnsMode.Fill, True, True)

            'Mit Haken drin
            BLL.FMCommon.AddCheckboxColumnToDG(dgBuecherauflistung, "colCHKReport", "", "", 25)

            BLL.FMCommon.AddTextboxColumnToDG(dgBuecherauflistung, "colTitel", "Titel", "Titel")
            BLL.FMCommon.AddTextboxColumnToDG(dgBuecherauflistung, "colAusgegeben", "Wann Ausgegeben", "ausgegebenWannFormated", 100, 200, DataGridViewAutoSizeColumnsMode.None, True, True)

            BLL.FMCommon.AddTextboxColumnToDG(dgBuecherauflistung, "colVergabetypText", "Vergabetyp", "vergabetyptext", 100, 100)
            BLL.FMCommon.AddTextboxColumnToDG(dgBuecherauflistung, "colAnmerkung", "Anmerkung", "Anmerkung", 150, 150)

        Catch ex As Exception
            ' The error is shown and swallowed, so a failure leaves the grids with only the
            ' columns added before it.
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Struktur" & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    Private Sub LoadDatenPersonal()
        Try
            ' Access filtering below runs on this table in memory before it is bound, so rows
            ' removed there never reach the grid.
            Dim dt As DataTable = DBLayer.GetAllePersoneneDieBuecherAusgeborgtVerschenktHaben(m_ds)

            'Haben sie Zugriff?
            If m_SecPolicy.GroupLevel > 100 Then
                Dim bHatzugriff As Boolean
                ' Rows to drop are collected first and removed after the loop, because removing
                ' from dt.Rows while enumerating it would throw.
                Dim aZuRemoven As New ArrayList
                Dim MyGroups = BLL.FMCommon.GetGroupIdsByUserID(m_ds, LROOESecurityProvider.CurrentUser.ID)
                For Each dr As DataRow In dt.Rows 'Jeden Buch einzeln durchgehen
                    bHatzugriff = False

                    'Gruppenversion
                    If m_SecPolicy.GroupLevel = 500 Then
                        ' If reading this row throws, the empty catch never adds it to aZuRemoven,
                        ' so that row stays in the grid.
                        Try
                            Dim secpolB As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, dr("BuRKVID") & "")
                            Dim secpolBib As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, dr("BibRKVID") & "")


                            ' Example: rechtegruppen "3;7;;12" splits to 3, 7 and 12 with the
                            ' empty entry dropped; if MyGroups contains 7 the row is kept and the
                            ' loop stops early.
                            For Each strBuchGruppe As String In dr("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                If MyGroups.Contains(strBuchGruppe) Then
                                    'Jetzt darf die kompletten Recht geprüft werden
                                    bHatzugriff = True
                                    Exit For
                                End If
                            Next
                            ' An empty or DBNull group list gives no entries, so such a row is
                            ' removed at this level.
                            If Not bHatzugriff Then aZuRemoven.Add(dr)
                        Catch ex As Exception

                        End Try
                        'Sachberarbeiterzugriff
                    ElseIf m_SecPolicy.GroupLevel = 600 Then
                        Try
                            Dim secpol As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, dr("BuRKVID") & "")
                            ' Level 600 applies the same group match as level 500.
                            For Each g As String In dr("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                If MyGroups.Contains(g) Then
                                    bHatzugriff = True
                                    Exit For
                                End If
                            Next
                            If Not bHatzugriff Then aZuRemoven.Add(dr)
                        Catch ex As Exception

                        End Try
                    End If
                Next
                For Each dr As DataRow In aZuRemoven
                    dt.Rows.Remove(dr)
                Next
            End If


            ' Binding replaces only the person grid; dgBuecherauflistung keeps the last person's
            ' books until another row is clicked.
            dgPersonal.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Personaldaten(zu einem Buch)" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDetaildatenZuPerson(pnr As String, FreierText As String)
        Try
            ' Callers pass the row's valuemember and vergebenAnText, so the query gets both the
            ' personal number and the free text.
            Dim dt As DataTable = DBLayer.GetBuecherAusgegebenByPNR(m_ds, pnr, FreierText)
            dgBuecherauflistung.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Laden der Detaildaten zu einer Person/Buch " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

#End Region
    Private Sub cmdPersRuckgabe_Click(sender As Object, e As EventArgs) Handles cmdPersRuckgabe.Click
        Try
            Dim sel As DataGridViewSelectedRowCollection = dgPersonal.SelectedRows
            ' With no selected row, sel(0) throws and the catch shows an error instead of opening
            ' the dialog.
            Dim rv As DataRowView = sel(0).DataBoundItem

            Dim fReturn As New FPersonBuchRuckgabe(m_ds, rv("valuemember"), rv("vergebenAnText").ToString)
            fReturn.StartPosition = FormStartPosition.CenterParent
            fReturn.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
            fReturn.ShowDialog()
            ' Modal forms are not disposed on close, so Dispose is called once ShowDialog returns.
            fReturn.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler bei der Rückgabe " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub dgPersonal_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles dgPersonal.CellContextMenuStripNeeded
        Try
            ' Right-clicking selects the row under the cursor, so context-menu handlers reading
            ' SelectedRows(0) act on that row; header cells with index -1 are ignored.
            If e.RowIndex < 0 Then Exit Sub
            dgPersonal.Rows(e.RowIndex).Selected = True
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler  " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgPersonal_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPersonal.CellClick
        Try
            ' Header and row-header clicks are skipped.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            'Neue Personauswahl Details Laden
            Dim sel As DataGridViewSelectedRowCollection = dgPersonal.SelectedRows
            ' SelectedRows is used rather than e.RowIndex, so this relies on the grid having
            ' already selected the clicked row.
            Dim rv As DataRowView = sel(0).DataBoundItem

            ' Details load on every click, not only on the image column.
            LoadDetaildatenZuPerson(rv("valuemember").ToString, rv("vergebenAnText").ToString)
            'Jetzt noch schauen ob auf die Rückabte geklickt wurde
            If dgPersonal.Columns(e.ColumnIndex).Name = "colRueckgabe" Then
                'Und schon wieder Rückgabe Ab
                Dim fReturn As New FPersonBuchRuckgabe(m_ds, rv("valuemember"), rv("vergebenAnText").ToString)
                fReturn.StartPosition = FormStartPosition.CenterParent
                fReturn.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
                fReturn.ShowDialog()
                fReturn.Dispose()
                ' Reloading after the dialog closes makes the book grid reflect what was changed
                ' in it.
                LoadDetaildatenZuPerson(rv("valuemember"), rv("vergebenAnText").ToString)
            End If


        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim CellClick " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmnuReportAusgabePerson_Click(sender As Object, e As EventArgs) Handles cmnuReportAusgabePerson.Click
        Try
            Dim aSignatureBlocks As String() = {"000000-000-000"}
            Dim Reportpath As String = PlugInLib.PlugInManager.ReportsPath
            Dim freport As New BLL.LROOE.FReports(Reportpath, "BUDirekt", aSignatureBlocks, m_ds.Connection, "", LROOESecurityProvider.CurrentUser.Name, BLL.LROOE.ReportWindowStyle.NONE)
            freport.Filter = BLL.LROOE.FReports.FilterScope.RestrictTo859000XXXXXX
            Dim dv = dgPersonal.SelectedRows(0).DataBoundItem

            'Jetzt schauen ob es eine Ausgabe ohne Ident ist
            If dv("vergebenAnText").ToString <> String.Empty Then
                ' Single quotes are doubled so a value like ab'c becomes 'ab''c' inside the
                ' literal; each condition is passed to the report as a text fragment.
                freport.SQLParameters.Add("@whereBedingungHis", "his.AnFreierText='" & dv("vergebenAnText").ToString.Replace("'", "''") & "'")
                freport.SQLParameters.Add("@whereBedingung", "VergebenAnText='" & dv("vergebenAnText").ToString.Replace("'", "''") & "'")
            Else
                freport.SQLParameters.Add("@whereBedingungHis", "his.AnPNR='" & dv("valuemember").ToString.Replace("'", "''") & "'")
                freport.SQLParameters.Add("@whereBedingung", "VergebenAnPNR='" & dv("valuemember").ToString.Replace("'", "''") & "'")
            End If

            freport.SelectedReport = "Ausgeborgte Bücher zu einer Person"
            ' The report is fixed here, so the user cannot switch to another one.
            freport.SelectReportEnabled = False
            freport.Show()
            freport.RunReport()
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Bericht" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub AusgabebestätigungenAusdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusgabebestätigungenAusdruckenToolStripMenuItem.Click
        Try
            ' EndEdit commits a checkbox still in edit, otherwise the last click would not yet
            ' show in its Value.
            dgBuecherauflistung.EndEdit()
            Dim aIDS As String = ""
            For Each row As DataGridViewRow In dgBuecherauflistung.Rows
                ' Cells never touched hold Nothing, which compares as not equal to True, so those
                ' rows count as unchecked.
                If row.Cells("colCHKReport").Value = True Then
                    Dim dr As DataRow = CType(row.DataBoundItem, DataRowView).Row
                    ' Example: checked rows with Autoid 4 and 9 build "4,9," and TrimEnd yields
                    ' "4,9"; with none checked the list is an empty string.
                    aIDS &= dr("Autoid") & ","
                End If
            Next
            aIDS = aIDS.TrimEnd(",")
            'Jetzt Report Starten
            Dim aSignatureBlocks As String() = {"000000-000-000"}
            Dim Reportpath As String = PlugInLib.PlugInManager.ReportsPath
            Dim freport As New BLL.LROOE.FReports(Reportpath, "BUDirekt", aSignatureBlocks, m_ds.Connection, "", LROOESecurityProvider.CurrentUser.Name, BLL.LROOE.ReportWindowStyle.NONE)
            freport.Filter = BLL.LROOE.FReports.FilterScope.RestrictTo859000XXXXXX
            ' The person filter comes from the selected row of dgPersonal, not from the book grid.
            Dim dv = dgPersonal.SelectedRows(0).DataBoundItem
            'Jetzt schauen ob es eine Ausgabe ohne Ident ist
            If dv("vergebenAnText").ToString <> String.Empty Then
                freport.SQLParameters.Add("@whereBedingung", "VergebenAnText='" & dv("vergebenAnText").ToString.Replace("'", "''") & "'")
            Else
                freport.SQLParameters.Add("@whereBedingung", "VergebenAnPNR='" & dv("valuemember").ToString.Replace("'", "''") & "'")
            End If
            ' The ids go to the report as one comma-separated string.
            freport.SQLParameters.Add("@AusgabeAutoID", aIDS)

            freport.SelectedReport = "Ausgabebestätigung"
            freport.SelectReportEnabled = False
            freport.Show()
            freport.RunReport()
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Bericht" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmnuAlle_Click(sender As Object, e As EventArgs) Handles cmnuAlle.Click
        Try
            Dim cell As DataGridViewCell
            For Each row As DataGridViewRow In dgBuecherauflistung.Rows
                ' The cell is found by name, so it needs the column created in
                ' LoadStrukturPersonal.
                cell = row.Cells("colCHKReport")
                cell.Value = True
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Zuweisen " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmnuKeine_Click(sender As Object, e As EventArgs) Handles cmnuKeine.Click
        Try
            Dim cell As DataGridViewCell
            For Each row As DataGridViewRow In dgBuecherauflistung.Rows
                cell = row.Cells("colCHKReport")
                cell.Value = False
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(BUMain), "Fehler beim Zuweisen " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdReload_Click(sender As Object, e As EventArgs) Handles cmdReload.Click, cmdReload2.Click
        ' Both reload buttons share this handler; it has no Try, so an exception from LoadData
        ' propagates, while LoadDatenPersonal catches and shows its own errors.
        LoadData()
        LoadDatenPersonal()
    End Sub

    Private Sub cmdEditBibliothek_Click(sender As Object, e As EventArgs) Handles cmdEditBibliothek.Click
        Try
            Dim fEditBib As New FEditBibliothek(m_ds)
            fEditBib.StartPosition = FormStartPosition.CenterParent
            fEditBib.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
            fEditBib.ShowDialog()
            fEditBib.Dispose()

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

End Class
