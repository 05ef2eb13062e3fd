''' <summary>
''' Form for recording the return of lent copies of one book and of copies it gave away. The
''' constructor stores the data source and book ID, then fills the title, the tree of borrowers and
''' the gift counter. Each tree node carries its DataRow in Tag, and the return button reads it back
''' to pass it to DBLayer.BuchRueckgabe. The return button is enabled only while at least one node
''' is checked or the gift count is above zero, and it is rechecked after every check or value
''' change.
''' </summary>
Public Class FBuchRueckgabe


    Private m_ds As ISH.XMLStructure.ISHDataSource
    Private m_BuchAutoID As Integer

#Region "Constructor"

    Public Sub New(ByVal ds As ISH.XMLStructure.ISHDataSource, ByVal BuchAutoID As Integer)
        ' Dieser Aufruf ist für Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_BuchAutoID = BuchAutoID

        ' m_ds and m_BuchAutoID must be set before this call because LoadDaten reads both.
        LoadDaten()

    End Sub

#End Region

#Region "Formular-Events"

    Private Sub LoadDaten()
        Try

            Dim dtBuchDetails As DataTable = DBLayer.GetBuchDetaildaten(m_ds, m_BuchAutoID)
            ' Only the first detail row is used; with no rows, the title and the gift maximum keep
            ' their designer values.
            If dtBuchDetails.Rows.Count > 0 Then
                Dim drBuchDetail As DataRow = dtBuchDetails.Rows.Item(0)
                lbBuchtitel.Text = drBuchDetail("titel").ToString & "  (" & drBuchDetail("autor1").ToString & ")"

                ' The maximum limits how many gifted copies can be returned, e.g. AnzahlVerschenkt
                ' 3 allows 0 to 3; DBNull gives 0, so no gift return can be entered.
                If Not IsDBNull(drBuchDetail("AnzahlVerschenkt")) Then
                    NupDownSchenkung.Maximum = CType(drBuchDetail("AnzahlVerschenkt"), Decimal)
                Else
                    NupDownSchenkung.Maximum = 0
                End If
            End If

            Dim dtAnPersonen As DataTable = DBLayer.GetAnPersonenAusgegebeneByBuchID(m_ds, m_BuchAutoID)
            For Each dr As DataRow In dtAnPersonen.Rows
                Dim trNode As New TreeNode
                trNode.Text = dr("ausgegebenAn").ToString
                trNode.Tag = dr
                Me.TRVRueckgabe.Nodes.Add(trNode)
            Next

            lbAngenommenVon.Text = LROOESecurityProvider.CurrentUser.Name
            ' Sets the button's initial state once the nodes and the gift maximum are loaded.
            CheckNodeCheckedState()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchRueckgabe), "Fehler beim Laden der Daten " + Chr(13) + Chr(10) + ex.Message, ex)
        End Try
    End Sub

    Private Sub chkSchenkung_CheckedChanged(sender As Object, e As EventArgs)
        LoadDaten()
    End Sub

    Private Sub cmdRueckgabe_Click(sender As Object, e As EventArgs) Handles cmdRueckgabe.Click
        Try
            For Each trvNode As TreeNode In Me.TRVRueckgabe.Nodes
                If trvNode.Checked = True Then
                    Dim dr As DataRow = CType(trvNode.Tag, DataRow)
                    ' There is one return call per checked node, sharing the same note and return
                    ' date.
                    DBLayer.BuchRueckgabe(m_ds, dr.Item("autoUID"), dr, Me.tbAnmerkung.Text.ToString, Me.dtpRueckgabe.Value)
                End If
            Next

            ' A count of 0 skips both the count update and the history entry; a count of 2 with
            ' note "x" logs "Anzahl:2 x".
            If Me.NupDownSchenkung.Value > 0 Then
                DBLayer.UpdateAnzahlSchenkungRetour(m_ds, Me.NupDownSchenkung.Value, m_BuchAutoID)
                DBLayer.InsertBuchHistorie(m_ds, m_BuchAutoID, "Rückgabe Schenkung", False, "", "", Now, "Anzahl:" & Me.NupDownSchenkung.Value & " " & Me.tbAnmerkung.Text)
            End If

            MsgBox("Die Rückgabe war erfolgreich", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FBuchRueckgabe), "Fehler bei der Rückgabe " + Chr(13) + Chr(10) + ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub TRVRueckgabe_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TRVRueckgabe.AfterCheck
        CheckNodeCheckedState()
    End Sub

    Private Sub CheckNodeCheckedState()
        Dim checked As Boolean = False
        For Each trNode As TreeNode In Me.TRVRueckgabe.Nodes
            If trNode.Checked Then
                checked = True
                Exit For
            End If
        Next

        ' A gift count alone can enable the button even when no node is checked.
        If Me.NupDownSchenkung.Value > 0 Then
            checked = True
        End If

        Me.cmdRueckgabe.Enabled = checked
    End Sub

    Private Sub NupDownSchenkung_ValueChanged(sender As Object, e As EventArgs) Handles NupDownSchenkung.ValueChanged
        CheckNodeCheckedState()
    End Sub

#End Region

End Class
