''' <summary>
''' Bearbeiten der Bibliotheken (T_BU_BIBLIOTHEK): anlegen, ändern und löschen.
''' </summary>
Public Class FEditBibliothek
    Inherits Form

    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' LoadDaten fills this table. Its row states, set by grid edits and by the Neu and Löschen
    ''' buttons, decide what Speichern sends to the database.
    ''' </summary>
    Private m_Bibliotheken As DataTable
    Friend dgBibliothek As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
                                                  .AllowUserToDeleteRows = False, .RowHeadersWidth = 25}
    Private WithEvents cmdSave As New Button With {.Text = "Speichern", .Dock = DockStyle.Right, .Width = 90}
    Private WithEvents cmdClose As New Button With {.Text = "Schließen", .Dock = DockStyle.Right, .Width = 90}
    ' Anlegen und Löschen über Knöpfe: unter Mono stürzt die Eingabezeile des Grids ab und die Entf-Taste löscht nicht.
    Private WithEvents cmdNew As New Button With {.Text = "Neu", .Dock = DockStyle.Left, .Width = 90}
    Private WithEvents cmdDelete As New Button With {.Text = "Löschen", .Dock = DockStyle.Left, .Width = 90}

    Public Sub New(ds As ISH.XMLStructure.ISHDataSource)
        m_ds = ds
        Text = "Bibliotheken bearbeiten"
        Size = New Size(620, 400)
        ' The data property names must match the columns selected in LoadDaten. UID is loaded but
        ' gets no column.
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBibliothek, "colName", "Name", "NAME", 200, 100, DataGridViewAutoSizeColumnsMode.Fill, False)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBibliothek, "colLiegID", "Liegenschaft", "LIEGID", 100, 80, DataGridViewAutoSizeColumnsMode.None, False)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBibliothek, "colRechtegruppen", "Rechtegruppen (mit ; getrennt)", "rechtegruppen", 180, 100, DataGridViewAutoSizeColumnsMode.None, False)
        Dim panButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        panButtons.Controls.AddRange({cmdSave, cmdClose, cmdDelete, cmdNew})
        ' The grid goes into Controls before the panel, so docking places the bottom panel first
        ' and the grid fills the rest.
        Controls.Add(dgBibliothek)
        Controls.Add(panButtons)
        LoadDaten()
    End Sub

    Private Sub LoadDaten()
        m_Bibliotheken = m_ds.RunQuery("SELECT UID,NAME,LIEGID,rechtegruppen FROM T_BU_BIBLIOTHEK order by NAME")
        dgBibliothek.DataSource = m_Bibliotheken
    End Sub

    ''' <summary>
    ''' Schreibt neue, geänderte und gelöschte Zeilen mit Parametern in die Datenbank.
    ''' </summary>
    Public Sub Speichern()
        ' EndEdit pushes a cell that is still being edited into its DataRow, so the row's RowState
        ' is already Modified or Added when the loop reads it.
        dgBibliothek.EndEdit()
        For Each row As DataRow In m_Bibliotheken.Rows
            Select Case row.RowState
                Case DataRowState.Added
                    m_ds.ExcecuteNonQuery("insert into T_BU_BIBLIOTHEK (UID,NAME,LIEGID,rechtegruppen) values (@UID,@NAME,@LIEGID,@rechtegruppen)", Parameter(row, Guid.NewGuid))
                Case DataRowState.Modified
                    m_ds.ExcecuteNonQuery("update T_BU_BIBLIOTHEK set NAME=@NAME,LIEGID=@LIEGID,rechtegruppen=@rechtegruppen where UID=@UID", Parameter(row, row("UID")))
                Case DataRowState.Deleted
                    ' Reading current values of a Deleted row throws, so the key is taken from the
                    ' Original version.
                    m_ds.ExcecuteNonQuery("delete from T_BU_BIBLIOTHEK where UID=@UID", {m_ds.GetNewParameter("UID", row("UID", DataRowVersion.Original))})
            End Select
        Next
        ' Nothing here calls AcceptChanges. The reload replaces the table so every row starts
        ' Unchanged, and a second save does not repeat the same statements.
        LoadDaten()
    End Sub

    ''' <summary>
    ''' Builds the four parameters in the same order for insert and update. Only the UID source
    ''' differs: a new Guid for inserts and the row's own UID for updates.
    ''' </summary>
    Private Function Parameter(row As DataRow, UID As Object) As System.Data.Common.DbParameter()
        Return {m_ds.GetNewParameter("UID", UID), m_ds.GetNewParameter("NAME", row("NAME")),
                m_ds.GetNewParameter("LIEGID", row("LIEGID")), m_ds.GetNewParameter("rechtegruppen", row("rechtegruppen"))}
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Speichern()
            MsgBox("Die Bibliotheken wurden gespeichert.", MsgBoxStyle.Information)
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(FEditBibliothek), "Fehler beim Speichern der Bibliotheken " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        m_Bibliotheken.Rows.Add(m_Bibliotheken.NewRow())
        ' The added row comes last in the table, so while the grid is unsorted the last grid row
        ' is the new one, and its Name cell becomes current.
        dgBibliothek.CurrentCell = dgBibliothek.Rows(dgBibliothek.Rows.Count - 1).Cells(0)
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        ' Delete marks a loaded row Deleted for Speichern and hides it from the grid. A row that
        ' was added but not yet saved is removed at once and produces no statement.
        If dgBibliothek.CurrentRow IsNot Nothing Then CType(dgBibliothek.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
