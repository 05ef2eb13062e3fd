' Lets the user pick a person who has borrowed books, lists that person's issued books as
' checkable tree nodes, and books the checked ones back with a note and a return date. On load the
' combo is bound to the borrower list, and each later change of selection rebuilds the tree
' through LoadTRV. A person is either a registered one, matched by PNR, or a free-text name whose
' combo value is "-1". When the selected person has no issue rows, the form closes itself.
Imports System.Windows.Forms.ComboBox

Public Class FPersonBuchRuckgabe
    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' Empty means no preselection; "-1" means the person is given as free text in m_FreierText;
    ''' any other value is matched against the combo's valuemember.
    ''' </summary>
    Private m_pnr As String = ""
    Private m_FreierText As String = ""
    ''' <summary>
    ''' Set by LoadTRV when the chosen person has no issue rows, so that loading closes the form
    ''' instead of preselecting.
    ''' </summary>
    Private m_closeWindow As Boolean = False
    Public Sub New(ds As ISH.XMLStructure.ISHDataSource, PNR As String, FreierText As String)


        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_pnr = PNR
        m_FreierText = FreierText
    End Sub

    Private Sub LoadDaten() Handles Me.Load
        Try
            ' The same borrower query also feeds the selection dialog in cmdAuswahl_Click.
            Dim dtPersonen As DataTable = DBLayer.GetAllePersoneneDieBuecherAusgeborgtHaben(m_ds)
            cmbPersauswahl.ValueMember = "valuemember"
            cmbPersauswahl.DisplayMember = "AusgegebenAn"
            cmbPersauswahl.DataSource = dtPersonen
            lbAngenommenVon.Text = LROOESecure.LROOESecurityProvider.CurrentUser.Name
            ' Hooked up only after the data source is bound, so filling the list does not reload
            ' the book tree before the preselection below. No entry is selected until then, so
            ' preselecting the first entry also loads the tree.
            cmbPersauswahl.SelectedIndex = -1
            AddHandler cmbPersauswahl.SelectedIndexChanged, AddressOf cmbPersauswahl_SelectedIndexChanged
            If Not m_closeWindow Then
                If Not m_pnr = String.Empty Then
                    If m_pnr = "-1" Then
                        ' Setting Text selects the entry with that display text, whose value is
                        ' "-1", so LoadTRV then filters by the free-text name.
                        cmbPersauswahl.Text = m_FreierText
                    Else

                        cmbPersauswahl.SelectedValue = m_pnr
                    End If
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FPersonBuchRuckgabe), "Fehler beim Laden der Daten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadTRV()
        Try
            Dim SQL As String = ""
            ' The left join keeps issue rows whose book is missing from the inventory; their nodes
            ' then get an empty title. isFreierText carries 'ja' when no PNR is stored, else the
            ' PNR itself.
            SQL += "select ausg.*,inv.Titel,isnull(ausg.VergebenAnPNR,'ja') as isFreierText" & vbNewLine
            SQL += "from t_bu_ausgabe ausg" & vbNewLine
            SQL += "left join T_BU_INVENTAR inv on inv.id=ausg.BuchID" & vbNewLine
            ' A value of "-1" marks a free-text borrower, so rows are matched by the displayed
            ' name rather than by PNR; single quotes are doubled to stay inside the SQL literal.
            If cmbPersauswahl.SelectedValue = "-1" Then
                SQL += "where ausg.VergebenAnText='" & cmbPersauswahl.Text.Replace("'", "''") & "'" & vbNewLine
            Else
                SQL &= "where ausg.VergebenAnPNR='" & Convert.ToString(cmbPersauswahl.SelectedValue).Replace("'", "''") & "'" & vbNewLine
            End If
            SQL += "order by inv.titel"

            Dim dt As DataTable = m_ds.RunQuery(SQL)
            TRVRueckgabe.Nodes.Clear()
            For Each row As DataRow In dt.Rows
                Dim node As New TreeNode
                node.Text = row("titel").ToString()
                ' The whole row is kept on the node so the return handler can pass it and its
                ' autoUID to DBLayer.BuchRueckgabe.
                node.Tag = row
                TRVRueckgabe.Nodes.Add(node)
            Next
            ' An empty result means nothing can be returned for this person, so the button is
            ' hidden and the form closes.
            If dt.Rows.Count = 0 Then
                cmdRueckgabe.Visible = False
                MsgBox("Es ist keine Rückgabe möglich (nur verschenkte Bücher)", MsgBoxStyle.Information)
                m_closeWindow = True
                Me.Close()
            End If
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FPersonBuchRuckgabe), "Fehler beim Befüllen der Liste(treeview) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRueckgabe_Click(sender As Object, e As EventArgs) Handles cmdRueckgabe.Click
        Try
            Dim rueckgabeCount As Integer = 0
            ' Each checked node is returned immediately with the shared note and date; if one call
            ' throws, the loop stops, earlier returns stay done and the form stays open.
            For Each node As TreeNode In TRVRueckgabe.Nodes
                If node.Checked Then
                    rueckgabeCount += 1
                    Dim row As DataRow = node.Tag
                    DBLayer.BuchRueckgabe(m_ds, row("autoUID"), row, tbAnmerkung.Text.ToString, dtpRueckgabe.Value)
                End If
            Next
            ' Counted inside the loop, so with nothing checked no DBLayer call has been made.
            If rueckgabeCount = 0 Then
                MsgBox("Es ist kein Buch für die Rückgabe ausgewählt.", MsgBoxStyle.Information)
                Exit Sub
            End If
            MsgBox("Die Rückgabe war erfolgreich", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FPersonBuchRuckgabe), "Fehler bei der Rückgabe " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmbPersauswahl_SelectedIndexChanged(sender As Object, e As EventArgs)
        LoadTRV()
    End Sub

    Private Sub cmdAuswahl_Click(sender As Object, e As EventArgs) Handles cmdAuswahl.Click
        Try
            Dim sp As New ISH.BLL.dtSpalten
            sp.AddNeueSpalte("colIdent", "Person", "AusgegebenAn", 180, DataGridViewAutoSizeColumnMode.Fill)
            Dim dtPersonen As DataTable = DBLayer.GetAllePersoneneDieBuecherAusgeborgtHaben(m_ds)
            Dim f As New ISH.BLL.FAuswahl(m_ds, "Auswahl Personen", Icon.FromHandle(My.Resources.PlugInIcon.GetHicon), "Personensauswahl", dtPersonen, sp, "ausgegebenAn")
            f.Width = 550
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog()
            ' Writing the chosen string into the combo selects the matching entry, which raises
            ' SelectedIndexChanged and reloads the tree.
            cmbPersauswahl.Text = f.AuswahlString
            f.Dispose()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FPersonBuchRuckgabe), "Fehler bei der Auswahl der Personen " & ex.Message, ex)
        End Try
    End Sub
End Class
