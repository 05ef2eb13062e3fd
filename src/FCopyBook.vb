''' <summary>
''' Kopiert ein Buch: jede Kopie bekommt die nächste freie Inventarnummer.
''' </summary>
Public Class FCopyBook
    Inherits Form

    ''' <summary>
    ''' The data source and book id come from the constructor and are read only in
    ''' cmdKopieren_Click.
    ''' </summary>
    Private m_ds As ISH.XMLStructure.ISHDataSource
    Private m_BuchID As Integer
    Private lbBuchtitel As New Label With {.AutoSize = True, .Location = New Point(12, 12)}
    ''' <summary>
    ''' The range of 1 to 100 means the copy loop always runs at least once and at most 100 times.
    ''' </summary>
    Private tbAnzahl As New NumericUpDown With {.Minimum = 1, .Maximum = 100, .Value = 1, .Location = New Point(130, 40), .Width = 60}
    Private WithEvents cmdKopieren As New Button With {.Text = "Kopieren", .Location = New Point(130, 75), .Width = 90}
    Private WithEvents cmdClose As New Button With {.Text = "Schließen", .Location = New Point(225, 75), .Width = 90}

    Public Sub New(ds As ISH.XMLStructure.ISHDataSource, BuchID As Integer, Titel As String)
        m_ds = ds
        m_BuchID = BuchID
        Text = "Buch kopieren"
        ClientSize = New Size(330, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        lbBuchtitel.Text = Titel
        Controls.AddRange({lbBuchtitel, New Label With {.Text = "Anzahl Kopien:", .AutoSize = True, .Location = New Point(12, 42)}, tbAnzahl, cmdKopieren, cmdClose})
        ' Enter starts the copy and Esc closes the dialog, through the same Click handlers as the
        ' buttons.
        AcceptButton = cmdKopieren
        CancelButton = cmdClose
    End Sub

    Private Sub cmdKopieren_Click(sender As Object, e As EventArgs) Handles cmdKopieren.Click
        Try
            For i As Integer = 1 To CInt(tbAnzahl.Value)
                ' Each pass asks GetNextInventarnummer for a fresh number before inserting, so a
                ' value of 3 makes three inserts with three separate number requests.
                DBLayer.BuchEinfuegenKopieren(m_ds, DBLayer.GetNextInventarnummer(m_ds), m_BuchID)
            Next
            MsgBox("Das Buch wurde " & tbAnzahl.Value & " mal kopiert.", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ' On an exception the form stays open and no success message is shown.
            ISH.LogHandler.ShowError(GetType(FCopyBook), "Fehler beim Kopieren " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
