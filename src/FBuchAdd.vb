' Dialog that adds a chosen number of copies to one book via DBLayer.BuecherAdd, then exposes the
' new count and an OK result through properties for the caller to read after it closes.
Imports ISH
Imports ISH.XMLStructure

Public Class FBuchAdd

    Private m_ds As ISHDataSource
    Private m_BuchAutoID As Integer

    Public Property p_neueBucherAnzahl As Integer
    Public Property p_neueBuecherAnzahlBelegexemplar As Integer = 0
    Public Property p_DialogResult As DialogResult = DialogResult.Cancel

    Public Sub New(ds As ISHDataSource, BuchID As Integer)
        InitializeComponent()
        m_ds = ds
        m_BuchAutoID = BuchID
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            p_neueBucherAnzahl = DBLayer.BuecherAdd(m_ds, m_BuchAutoID, Convert.ToInt32(tbUpDown.Value), chkBelegexemplar.Checked, p_neueBuecherAnzahlBelegexemplar)
            ' Reached only if BuecherAdd does not throw, so a failed save keeps Cancel and leaves
            ' the dialog open.
            p_DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FBuchAdd), "Fehler beim Speichern. " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closing here leaves p_DialogResult at Cancel.
        Me.Close()
    End Sub
End Class
