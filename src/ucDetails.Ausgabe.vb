' Handles the book detail control's actions for lending, return, issue, purchase, splitting,
' documents and reports, with most handlers sending errors to LogHandler.ShowError. Most actions
' write through DBLayer against m_ds using the current row's id. They then copy the same values
' into m_Row and call AcceptChanges, so the row matches the database and holds no pending changes.
' The add, issue and return dialogs are shown modally. Afterwards LoadBuchAnzahl,
' LoadAnzahlFreieBucher and LoadDatenTabelleAusgaben refresh the row, the count labels and the two
' grids, whose columns LoadStrukturAusgabeRueckgabe sets up.
Imports ISH
Imports ISH.BLL.FMCommon
Imports ISH.BLL.LROOE
Imports ISH.XMLStructure
Imports ISH.PlugInLib
Imports ISH.BLL


Partial Public Class ucDetails
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Records a return in three database steps: clear the loan, store the actual return date, and
    ''' add a "Rückgabe" history entry with the borrower's name.
    ''' </summary>
    Private Sub cmdRueckgabe_Click(sender As Object, e As EventArgs) Handles cmdRueckgabe.Click
        Try
            DBLayer.BuchVerleihenRueckgabe(m_ds, m_Row("id"), 0)
            DBLayer.SetRueckgabedatum(m_ds, m_Row("id"), dtpTatRueckgabe.Value)
            ' The borrower text is read here, before the control is cleared further down, so the
            ' history entry still carries the name.
            DBLayer.InsertBuchAktion(m_ds, m_Row("id"), CDate(dtpVerleih.Value.ToString()), "Rückgabe", txtEntlehner.Text.ToString())
            dtpVerleih.Checked = False
            cmdVerleihen.Enabled = True
            cmdRueckgabe.Enabled = False
            dtpTatRueckgabe.Checked = True
            ' The row mirrors the database state: no borrower, no loan date, and the return date
            ' and lent flag set.
            m_Row("Entlehner") = ""
            m_Row("Verleihdatum") = DBNull.Value
            m_Row("tatsRueckgabe") = dtpTatRueckgabe.Value
            m_Row("Verliehen") = 0
            txtEntlehner.Text = ""
            ' AcceptChanges marks these edits as unchanged, so the row is not treated as having
            ' pending modifications.
            m_Row.AcceptChanges()
            MsgBox("Buchrückgabe erfolgreich gespeichert", MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Rückgabe eines Buches " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdVerleihenSave_Click(sender As Object, e As EventArgs) Handles cmdVerleihenSave.Click
        Try
            ' SetVerleihdatum's Boolean decides whether the row and the message follow; on False
            ' nothing visible happens.
            Dim result As Boolean = DBLayer.SetVerleihdatum(m_ds, m_Row("id"), dtpVerleih.Value)
            ' Not has lower precedence than =, so this reads Not (result = False) and is true only
            ' when result is True.
            If Not result = False Then
                m_Row("verleihdatum") = dtpVerleih.Value
                m_Row.AcceptChanges()
                MsgBox("Speichern des Verleihdatums erfolgreich", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Speichern des Verleihdatums " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdRueckgabeSave_Click(sender As Object, e As EventArgs) Handles cmdRueckgabeSave.Click
        Try

            ' Same pattern as saving the loan date: the row takes the actual return date only
            ' after the database call reports success.
            Dim result As Boolean = DBLayer.SetRueckgabedatum(m_ds, m_Row("id"), dtpTatRueckgabe.Value)

            If Not result = False Then
                m_Row("tatsRueckgabe") = dtpTatRueckgabe.Value
                m_Row.AcceptChanges()
                MsgBox("Speichern der Tatsächlichen Rückgabedatums erfolgreich", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Speichern des Rückgabedatums " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdReportBuch_Click(sender As Object, e As EventArgs) Handles cmdReportBuch.Click
        Try

            Dim keys(0) As String
            keys(0) = "000000-000-000"
            Dim sReportDirectory As String = PlugInLib.PlugInManager.ReportsPath
            ' The report form gets the reports folder, the connection and the current user's name,
            ' and is opened window-modal in the report viewer.
            Dim frmNew As New FReports(sReportDirectory, "BUDirekt", keys, m_ds.Connection, "", LROOESecurityProvider.CurrentUser.Name, ReportWindowStyle.WindowModal, EnumReportAusgabe.EnumRaReportViewer)

            With frmNew
                .Filter = FReports.FilterScope.Primary
                ' The book's ID becomes the @BuchAutoID parameter, so the fixed "Buchhistorie"
                ' report covers only this book.
                frmNew.SQLParameters.Add("@BuchAutoID", CStr(m_Row("ID")))
                .SelectedReport = "Buchhistorie"
                ' Report selection is locked, so the user cannot switch away from the history
                ' report before RunReport runs it.
                .SelectReportEnabled = False
                frmNew.Show()
                frmNew.RunReport()
            End With
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Report " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadStrukturAusgabeRueckgabe()

        Try

            ' Both grids are display-only; changes happen through the dialogs and buttons.
            dgAusgegeben.ReadOnly = True
            dgHistorie.ReadOnly = True
            ' Anzeigeinhalte der Spalten festlegen 
            AddTextboxColumnToDG(dgAusgegeben, "colDatum", "Ausgabe Wann", "AusgegebenWannFormated", 100, 80, DataGridViewAutoSizeColumnsMode.None, False, True, "")
            ' Fill lets the recipient column take the remaining width, while the date columns keep
            ' their set width under None.
            AddTextboxColumnToDG(dgAusgegeben, "colAnWen", "Ausgabe An", "AusgegebenAn", 100, 80, DataGridViewAutoSizeColumnsMode.Fill, False, True, "")
            AddTextboxColumnToDG(dgAusgegeben, "colVorlRueckgabe", "vorl. Rückgabe", "vorlrueckgabedatumFormated", 100, 80, DataGridViewAutoSizeColumnsMode.None, False, True, "")


            ' The history grid reuses the names colDatum and colAnWen; the names only have to be
            ' unique within each grid.
            AddTextboxColumnToDG(dgHistorie, "colArt", "Art", "art", 100, 100, DataGridViewAutoSizeColumnsMode.None, False, True, "")
            AddTextboxColumnToDG(dgHistorie, "colDatum", "Datum", "AusgegebenWannFormated", 100, 100, DataGridViewAutoSizeColumnsMode.None, False, True, "")
            AddTextboxColumnToDG(dgHistorie, "colAnWen", "Person", "person", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, False, True, "")
            AddTextboxColumnToDG(dgHistorie, "colAnmerkung", "Anmerkung", "Anmerkung", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, False, True, "")

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden der Struktur " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenTabelleAusgaben()
        Try

            ' Each call replaces the grid's data source with a fresh query for this book, dropping
            ' any earlier binding.
            dgAusgegeben.DataSource =
                    DBLayer.GetAnPersonenAusgegebeneByBuchID(m_ds, m_Row("ID"))

            dgHistorie.DataSource =
                    DBLayer.GetHistorieDatenZuBuch(m_ds, m_Row("ID"))

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden der Daten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadAnzahlFreieBucher()
        Try
            Dim anzahlGesamtverschenkt As Integer = 0
            Dim dt = DBLayer.GetBuchDetaildaten(m_ds, m_Row("id"))
            If dt.Rows.Count > 0 Then
                ' Only the first result row is read; with no rows the free count shows 0 and the
                ' gift count stays 0.
                lbAnzahlFreieBuecher.Text = dt.Rows(0)("countFreieBuecher")

                If Not IsDBNull(dt.Rows(0)("AnzahlVerschenkt")) Then
                    anzahlGesamtverschenkt = dt.Rows(0)("AnzahlVerschenkt")
                End If
            Else
                lbAnzahlFreieBuecher.Text = 0
            End If
            lbAnzahlVerschenkterBuecher.Text = anzahlGesamtverschenkt


            Try
                If dt?.Rows.Count > 0 Then


                    ' The total needs a non-null, non-empty Anzahl; otherwise the total label is
                    ' blanked.
                    If Not IsDBNull(dt.Rows(0)("Anzahl")) AndAlso dt.Rows(0)("anzahl").ToString <> String.Empty Then
                        ' + binds tighter than &, so the sum comes first: Anzahl 5 and
                        ' AnzahlVerschenkt 2 give "Gesamtanzahl:7".
                        lbGesAnzahl.Text = "Gesamtanzahl:" & anzahlGesamtverschenkt + dt.Rows(0)("Anzahl")
                    Else
                        lbGesAnzahl.Text = ""
                    End If

                Else
                    lbGesAnzahl.Text = ""
                End If
            Catch ex As Exception
                MsgBox("Fehler bei der Gesamtanzahl " & ex.Message)
            End Try

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden der Detail " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The row takes the counts an issue or return dialog wrote, so the next save keeps them.
    ''' </summary>
    Private Sub LoadBuchAnzahl()
        ' There is no Try here, so when the query returns no row, Rows(0) throws into the calling
        ' handler's Catch, and the reloads after it are skipped.
        Dim buch As DataRow = DBLayer.GetBuchDetaildaten(m_ds, m_Row("ID")).Rows(0)
        m_Row("Anzahl") = buch("Anzahl")
        m_Row("AnzahlVerschenkt") = buch("AnzahlVerschenkt")
        m_Row.AcceptChanges()
        tbAnzahl.Text = m_Row("Anzahl")
    End Sub

    Private Sub cmdBuyBuch_Click(sender As Object, e As EventArgs) Handles cmdBuyBuch.Click
        Try

            Dim _form As New FBuchAdd(m_ds, m_Row("ID"))
            _form.StartPosition = FormStartPosition.CenterParent
            _form.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            _form.ShowDialog()
            ' The row and fields change only on OK; on any other result the dialog is just
            ' disposed.
            If _form.p_DialogResult = DialogResult.OK Then

                ' Count and sample-copy count come from the dialog's properties, not from a new
                ' database read.
                m_Row("Anzahl") = _form.p_neueBucherAnzahl
                m_Row("AnzahlBelegexemplar") = _form.p_neueBuecherAnzahlBelegexemplar
                m_Row.AcceptChanges()
                tbAnzahl.Text = m_Row("Anzahl")
                tbAnzahlBelegexemplar.Text = m_Row("AnzahlBelegexemplar")
                LoadAnzahlFreieBucher()
                LoadDatenTabelleAusgaben()
            End If
            _form.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Hinzufügen von Büchern(Anzahl) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The row takes the counts from the database, then counts, grids and staff data reload,
    ''' whatever the dialog result.
    ''' </summary>
    Private Sub cmdAusgabe_Click(sender As Object, e As EventArgs) Handles cmdBuchAusgabe.Click
        Try

            Dim _form As New FBuchAusgabe(m_ds, m_Row("ID"))
            _form.StartPosition = FormStartPosition.CenterParent
            _form.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            _form.ShowDialog()
            ' The dialog is disposed before the reloads; nothing is read from it afterwards.
            _form.Dispose()

            LoadBuchAnzahl()
            LoadAnzahlFreieBucher()
            LoadDatenTabelleAusgaben()
            ' Lets listeners reload staff data, since issuing a book changes who holds copies.
            RaiseEvent EventLoadPersonaldaten(Me, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Ausgabe von einem Buch " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The row takes the counts from the database, then counts, grids and staff data reload,
    ''' whatever the dialog result.
    ''' </summary>
    Private Sub cmdBuchRueckgabe_Click(sender As Object, e As EventArgs) Handles cmdBuchRueckgabe.Click
        Try

            Dim _form As New FBuchRueckgabe(m_ds, m_Row("ID"))

            _form.StartPosition = FormStartPosition.CenterParent
            _form.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            _form.ShowDialog()
            _form.Dispose()

            LoadBuchAnzahl()
            LoadAnzahlFreieBucher()
            LoadDatenTabelleAusgaben()

            ' Raised after the reloads, as in the issue handler.
            RaiseEvent EventLoadPersonaldaten(Me, Nothing)

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Ausgabe von einem Buch " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub tbAnzahlNeuAnlage_ValueChanged(sender As Object, e As EventArgs) Handles tbAnzahlNeuAnlage.ValueChanged
        ' Copies the spinner's value as text into the count box while a new book is entered.
        tbAnzahl.Text = tbAnzahlNeuAnlage.Value

    End Sub

    Private Sub cmdAddDokumente_Click(sender As Object, e As EventArgs) Handles cmdAddDokumente.Click
        Try

            Dim checkPolicy As LROOESecurityPolicy

            ' Abfrage der Berechtigungen
            checkPolicy = LROOESecurityProvider.GetInheritedSecPolicy(BUMain.ProvidedName)

            ' Documents are keyed by "Buecher-" plus the inventory number, so a book with a
            ' changed invnr no longer finds its earlier documents.
            Dim frmDocuments As ISH.BLL.LROOE.FDoc = New FDoc(m_ds, m_PlugInManager, BUMain.DOC_CAT, BUMain.DOC_WID_Allg, "Buecher-" & m_Row("invnr"), checkPolicy.AllowWrite)
            frmDocuments.UseDatabaseForDocuments = True
            ' The add link and remove column follow m_SecPol, while the write flag given to the
            ' constructor comes from the inherited policy.
            If m_SecPol.AllowWrite Then
                frmDocuments.ShowAddLink = True
                frmDocuments.ShowEntfernenColumn = True
            Else
                frmDocuments.ShowAddLink = False
                frmDocuments.ShowEntfernenColumn = False
            End If

            frmDocuments.ShowDialog()
            frmDocuments.Dispose()
            frmDocuments = Nothing
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Hinzufügen von dem Dokument " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub CmdBuchAufteilung_Click(sender As Object, e As EventArgs) Handles CmdBuchAufteilung.Click
        ' The transaction starts outside Try, and every path inside ends in either a commit or a
        ' rollback.
        m_ds.BeginTransaction()
        Try
            ' A book with a count of 1 or less is not split.
            If m_Row("anzahl") > 1 Then
                If MsgBox("Wollen Sie das selektierte Buch auf mehrere Bücher(neue Inventarnummer aufteilen?",
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                    ' Runs count−1 times: a count of 4 inserts three copies, each under the next
                    ' inventory number, and the original keeps 1.
                    For i As Integer = 1 To m_Row("anzahl") - 1
                        Dim NewInvnr = DBLayer.GetNextInventarnummer(m_ds)
                        DBLayer.BuchEinfuegenKopieren(m_ds, NewInvnr, m_Row("id"))
                    Next

                    ' CInt turns the id into an integer before it is placed into the SQL text.
                    Dim sql As String = "update t_bu_inventar set anzahl = 1 " &
                                        "where id =" & CInt(m_Row("id"))

                    m_ds.ExcecuteNonQuery(sql)
                    ' Die Zeile übernimmt die neue Anzahl, sonst schreibt das nächste Speichern die alte zurück.
                    m_Row("Anzahl") = 1
                    m_Row.AcceptChanges()
                    tbAnzahl.Text = m_Row("Anzahl")
                    LoadAnzahlFreieBucher()

                    MsgBox("Das Buch wurde aufgeteilt", MsgBoxStyle.Information)
                End If
            Else
                MsgBox("Es ist keine Aufteilung erfolgt - Anzahl zu gering", MsgBoxStyle.Information)
            End If
            ' Also reached when the user answers No or the count is too low, which commits a
            ' transaction that made no changes.
            m_ds.CommitTransaction()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Buchaufteilung " & vbNewLine & ex.Message, ex)
            ' Rolls back the copies and the count update together after the error has been shown.
            m_ds.RollbackTransaction()
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            ' An empty field is skipped; any other text is handed to the shell, so a web address
            ' opens in the default browser.
            If tbOnlineAusgabe.Text <> String.Empty Then
                System.Diagnostics.Process.Start(tbOnlineAusgabe.Text)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucDetails), "Fehler beim Öffnen des Verweises " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
End Class
