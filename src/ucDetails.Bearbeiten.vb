' Edits one row (m_Row) of T_BU_INVENTAR. Bound text and combo controls write into the row through
' txt_TextChanged and the location and room handlers, and each of these calls BeginRowEdit first.
' cmdSave_Click then builds a parameterised INSERT or UPDATE from the row's columns. The shared
' flag m_EnableEvents gates the change handlers, so values the code sets itself do not mark the
' row dirty or re-enable saving. A picture linked to the row's invnr is looked up in t_doc_ext and
' loaded on the worker m_bg, whose DoWork, ProgressChanged and completion arguments are taken by
' DocumentOpenAsync, DocumentReportProgress and DocumentOpenCompted. Lending writes its own
' records and then reuses the save path.
Imports ISH.BLL
Imports ISH.XMLStructure
Imports ISH.Localization
Imports PlugInLib
Imports RKVViewBLL
Imports ISH.Security.DataAccess
Imports DocServerLib
Imports ISH.BLL.Documents
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports ISH
Imports ISH.XMLStructure.XMLDocument
Imports ISH.ISH2DEngine
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.BLL.LROOE
Imports ISH.BLL.LROOE.EnumSet
Imports ISH.Utilites

Partial Public Class ucDetails
  Inherits System.Windows.Forms.UserControl


#Region "Datenvalidierung"
  ''' <summary>
  ''' Returns an error text when Value does not fit column dc, or an empty string when it fits; an
  ''' empty value in a nullable column passes at once. Strings are checked only for length, Integer
  ''' and Double by parsing with the current culture, and Boolean or any other type is not checked.
  ''' Any unexpected exception also yields an empty string, which means the value is accepted.
  ''' </summary>
  Private Function CheckData(ByVal Value As String, ByVal dc As DataColumn) As String
    Try
      'Überprüfung ob Null zulässig ist
      If dc.AllowDBNull AndAlso Value = String.Empty Then Return String.Empty
      'Dispatcher für die unterschiedlichen Datenformate
      Select Case dc.DataType.FullName
        Case GetType(String).FullName
          Try
            ' MaxLength is -1 when the column has no limit, and every length is greater than -1,
            ' so the second test keeps unlimited columns from rejecting all input; with MaxLength
            ' 5, "abcdef" (length 6) is rejected.
            If Value.Length > dc.MaxLength AndAlso dc.MaxLength > -1 Then
              Return "Eingabe zu lang."
            End If
          Catch ex As Exception
          End Try
        Case GetType(Integer).FullName
          Try
            ' An empty value in a non-nullable Integer column reaches this Parse and is reported
            ' as not a number.
            Integer.Parse(Value)
          Catch ex As Exception
            Return "Eingabe ist keine gültige Zahl!"
          End Try
        Case GetType(Double).FullName
          Try
            Double.Parse(Value)
          Catch ex As Exception
            Return "Eingabe ist keine gültige Kommazahl!"
          End Try
        Case GetType(Boolean).FullName
      End Select
    Catch ex As Exception
    End Try
    Return String.Empty
  End Function


#End Region


  ''' <summary>
  ''' Shared TextChanged handler for the bound controls: each control's Tag holds its column name.
  ''' The save buttons follow the write permission whenever events are enabled, even when the Tag is
  ''' not a bound field. No validation happens here, and errors such as a control without a Tag are
  ''' swallowed.
  ''' </summary>
  Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    Try
      If m_EnableEvents Then
        cmdSave.Enabled = m_SecPol.AllowWrite
        cmdSave1.Enabled = m_SecPol.AllowWrite
        ' The name is lowercased, so keys in m_BoundControls must be lowercase; the row accepts it
        ' because DataTable column lookup falls back to a case-insensitive match.
        Dim FieldName As String = CType(sender, Control).Tag.ToString.ToLower
        If m_BoundControls.ContainsKey(FieldName) AndAlso m_Row IsNot Nothing Then
          BeginRowEdit()
          ' Combos bound to a list (Bibliothek, Standort, Kostenstelle) store their key (SelectedValue)
          ' rather than their displayed text.
          If TypeOf sender Is ComboBox AndAlso CType(sender, ComboBox).DataSource IsNot Nothing Then
            m_Row.Item(FieldName) = CType(sender, ComboBox).SelectedValue
          Else
            m_Row.Item(FieldName) = CType(sender, Control).Text
          End If
        End If
      End If
    Catch ex As Exception
    End Try
  End Sub


  ''' <summary>
  ''' ValidateChildren runs the Validating events of the child controls, and any failure stops the
  ''' save before SQL is built. m_ModeNew picks INSERT, which closes the parent form, or UPDATE,
  ''' which keeps the control open and disables the save buttons.
  ''' </summary>
  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click, cmdSave1.Click
    If Not Me.ValidateChildren() Then
      Exit Sub
    End If
    Try
      If m_ModeNew Then
        Dim sql As String = "INSERT INTO T_BU_INVENTAR "
        Dim ColumnNames As String = ""
        Dim Values As String = ""
        Dim Parameters As New List(Of System.Data.Common.DbParameter)
        For Each dc As DataColumn In m_Row.Table.Columns
          ' Auto-increment columns and columns with a non-empty Prefix are left out of both the
          ' column list and the parameters.
          If dc.AutoIncrement OrElse dc.Prefix <> String.Empty Then Continue For
          ColumnNames &= dc.ColumnName & ","
          Values &= "@" & dc.ColumnName & ","
          ' With chkBelegexemplar ticked, AnzahlBelegexemplar takes the value of Anzahl in both
          ' the parameter and the row, so Anzahl 3 stores 3; otherwise the row's own value is
          ' used.
          If dc.ColumnName = "AnzahlBelegexemplar" AndAlso chkBelegexemplar.Checked Then
            Parameters.Add(m_ds.GetNewParameter(dc.ColumnName, m_Row.Item("Anzahl")))
            m_Row.Item("AnzahlBelegexemplar") = m_Row.Item("anzahl")
          Else
            Parameters.Add(m_ds.GetNewParameter(dc.ColumnName, m_Row.Item(dc.ColumnName)))
          End If

        Next
        ' TrimEnd drops the trailing comma of each list, so columns invnr and titel give
        ' "(invnr,titel) VALUES (@invnr,@titel)".
        sql &= "(" & ColumnNames.TrimEnd(","c) & ") VALUES (" & Values.TrimEnd(","c) & ")"
        m_ds.ExcecuteNonQuery(sql, Parameters.ToArray)
        ' The new ID is the identity this connection's insert created, whatever other users
        ' insert meanwhile. It must be set before the history entry, which needs the ID.
        m_Row.Item("id") = m_ds.GetValue("select @@identity")
        ' EndEdit plus AcceptChanges leave the row Unchanged, so the next edit goes through
        ' BeginRowEdit again.
        m_Row.EndEdit()
        m_Row.AcceptChanges()
        If chkBelegexemplar.Checked Then
          DBLayer.InsertBuchHistorie(m_ds, m_Row.Item("ID"), "Buch angelegt", True, "Buch angelegt Anzahl/Belegexemplar:" & m_Row.Item("anzahl"), "", Now, "")
        Else
          DBLayer.InsertBuchHistorie(m_ds, m_Row.Item("ID"), "Buch angelegt", True, "Buch angelegt Anzahl:" & m_Row.Item("anzahl"), "", Now, "")

        End If
        MsgBox("Buchdaten wurden erfolgreich angelegt!", MsgBoxStyle.Information, "Speichern...")
        ' NeuLaden is True after a successful insert and False after cancel.
        NeuLaden = True
        If ParentForm IsNot Nothing Then ParentForm.Close()
      Else
        Dim sql As String = "UPDATE T_BU_INVENTAR SET "
        Dim Parameters As New List(Of System.Data.Common.DbParameter)
        For Each dc As DataColumn In m_Row.Table.Columns
          ' The lending date and the actual return date get neither a SET clause nor a parameter;
          ' cmdVerleihen_Click writes the lending date through DBLayer.SetVerleihdatum.
          If dc.ColumnName = "Verleihdatum" OrElse dc.ColumnName = "TatsRueckgabe" Then
            Continue For
          End If
          ' Unique, auto-increment and prefixed columns are not assigned, but a parameter is still
          ' added for them below.
          If dc.Unique = False AndAlso dc.AutoIncrement = False AndAlso dc.Prefix = String.Empty Then
            sql &= " " & dc.ColumnName & "=@" & dc.ColumnName & " , "
          End If
          ' An unchecked purchase date picker clears the date in both the database and the row,
          ' whatever the row held.
          If dc.ColumnName = "Ankaufsdatum" AndAlso Not dtAnkaufsDatum.Checked Then
            Parameters.Add(m_ds.GetNewParameter(dc.ColumnName, DBNull.Value))
            m_Row(dc.ColumnName) = DBNull.Value
          ElseIf dc.ColumnName = "KostenID" Then
            Parameters.Add(m_ds.GetNewParameter(dc.ColumnName, cmbKostenstellen.SelectedValue))
          Else
            Parameters.Add(m_ds.GetNewParameter(dc.ColumnName, m_Row.Item(dc.ColumnName)))
          End If

        Next
        ' Each clause ends in " , ", so "SET  a=@a ,  b=@b , " becomes "SET  a=@a ,  b=@b" after
        ' Trim and TrimEnd.
        sql = sql.Trim.TrimEnd(","c)
        ' The ID goes into the statement as a quoted literal with single quotes doubled, not as a
        ' parameter.
        sql &= " WHERE ID='" & m_Row.Item("ID").ToString.Replace("'", "''") & "'"
        m_ds.ExcecuteNonQuery(sql, Parameters.ToArray)
        MsgBox("Daten wurden erfolgreich gespeichert!", MsgBoxStyle.Information, "Speichern...")
        ' Events are off while the row is committed, so the change handlers cannot write into it
        ' or re-enable saving during this step.
        m_EnableEvents = False
        m_Row.EndEdit()
        m_Row.AcceptChanges()
        m_EnableEvents = True
        ' The Typ, Kategorie and Status combos are refilled from T_BU_INVENTAR after the update
        ' has been written.
        FillComboDistinct("Typ", "T_BU_INVENTAR", cmbTyp)
        FillComboDistinct("Kategorie", "T_BU_INVENTAR", cmbKategorie)
        FillComboDistinct("Status", "T_BU_INVENTAR", cmbStatus)
        ' The buttons stay disabled until txt_TextChanged sees the next change.
        cmdSave.Enabled = False
        cmdSave1.Enabled = False
      End If
      ' The lending date picker is unchecked after every successful save, including a save made
      ' while lending; the purchase date picker stays ticked while the row holds a date.
      dtAnkaufsDatum.Checked = Not IsDBNull(m_Row("Ankaufsdatum"))
      dtpVerleih.Checked = False
    Catch ex As Exception
      ' Errors from any step, validation excepted, end here; a failure after ExcecuteNonQuery
      ' leaves the row's edit uncommitted.
      MsgBox("Fehler beim Speichern der Daten!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
    End Try

  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    ' Cancel only clears NeuLaden; the row's edits are not undone here.
    NeuLaden = False
  End Sub

  Private Sub cmbStandort_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStandort.SelectedValueChanged
    ' Appending "" turns a Nothing selection into an empty string, so having no location disables
    ' room selection.
    cmdRoomSelect.Enabled = (cmbStandort.SelectedValue & "" <> "")
    If m_EnableEvents AndAlso m_Row IsNot Nothing Then
      ' A room id is kept only while its first 10 characters equal the location key; ids shorter
      ' than 10 characters are never checked or cleared here.
      If m_Row.Item("rkv_id").ToString.Length >= 10 AndAlso m_Row.Item("rkv_id").ToString.Substring(0, 10) <> cmbStandort.SelectedValue Then
        MsgBox("Der zugewiesene Raum passt nicht zum Standort! Raumzuweisung wird aufgehoben.", MsgBoxStyle.Exclamation)
        m_Row.Item("rkv_id") = ""
        m_Row.Item("raum_bez") = ""
        ' GetRaumBez("") finds no room, so the box shows the not-found text.
        txtRaumId.Text = GetRaumBez("")
      End If
      BeginRowEdit()
      ' Both Objekt_bez and StandortBez take the combo's displayed text, while STANDORT takes its
      ' key.
      m_Row.Item("STANDORT") = cmbStandort.SelectedValue
      m_Row.Item("Objekt_bez") = cmbStandort.Text
      m_Row.Item("StandortBez") = cmbStandort.Text
    End If
  End Sub

  ''' <summary>
  ''' Auswahl von Raum
  ''' </summary>
  Private Sub cmdRoomSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRoomSelect.Click
    ' The button is disabled without a location, but the selection is checked again before the
    ' room dialog opens.
    If cmbStandort.SelectedValue IsNot Nothing Then
      Dim f As New FSelectRoom(m_ds, CStr(cmbStandort.SelectedValue))
      If f.ShowDialog = Windows.Forms.DialogResult.OK Then
        BeginRowEdit()
        txtRaumId.Text = f.SelectedRoomBez
        ' RKV_ID and RAUM_BEZ are written only when the dialog returns OK.
        m_Row.Item("RKV_ID") = f.SelectedRoomId
        m_Row.Item("RAUM_BEZ") = f.SelectedRoomBez
      End If
    Else
      MsgBox("Bitte wählen Sie zuerst einen Standort aus.", MsgBoxStyle.Information)
    End If
  End Sub

  ''' <summary>
  ''' Entfernt den aktuellen Raum.
  ''' </summary>
  Private Sub cmdDeleteRoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteRoom.Click
    BeginRowEdit()
    m_Row.Item("RKV_ID") = String.Empty
    ' An empty id makes GetRaumBez return the not-found text.
    txtRaumId.Text = GetRaumBez("")
  End Sub

  ''' <summary>
  ''' Setzt den Raum des aktuell selektierten Objektes im GraphDoc
  ''' </summary>
  Private Sub cmdSetRoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetRoom.Click
    Try
      ' Takes the first selected object of the current drawing. If nothing is selected, the
      ' exception is swallowed and the row keeps its values.
      Dim obj As ISHGBase = XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects(0)
      BeginRowEdit()
      m_Row.Item("RKV_ID") = obj.RKVId
      txtRaumId.Text = GetRaumBez(obj.RKVId)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Entfernt den inhalt einer Textbox mit der Entfernen oder Rückwärts Taste
  ''' </summary>
  Private Sub txtDatumAktivierung_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
      ' sender is late-bound here; Delete or Backspace clears the whole text, not one character.
      sender.Text = ""
    End If
  End Sub

  ''' <summary>
  ''' Ermöglicht das editieren der aktuellen Zeile wenn diese nicht verändert wurde.
  ''' </summary>
  Private Sub BeginRowEdit()
    ' Only an Unchanged row gets BeginEdit; an Added or Modified row is written directly. Every
    ' handler that writes into m_Row calls this first.
    If m_Row IsNot Nothing AndAlso m_Row.RowState = DataRowState.Unchanged Then m_Row.BeginEdit()
  End Sub

  ''' <summary>
  ''' Builds a room label from qrr_raum. tuersnr is used when set; when it is empty, raumbuchnummer
  ''' is used; when both are empty, the RKV_ID itself is used. For example, tuersnr "" and
  ''' raumbuchnummer "R12" give "R12".
  ''' </summary>
  Private Function GetRaumBez(ByVal RaumId As Object) As String
    Dim sql As String = "select " & vbCrLf
    sql &= "tuersnr + " & vbCrLf
    sql &= "case when len(tuersnr)=0 then raumbuchnummer else '' end + " & vbCrLf
    sql &= "case when len(tuersnr + raumbuchnummer)=0 then RKV_ID else '' end as raumbez" & vbCrLf
    ' Concatenating "" turns a Nothing id into an empty string before quotes are doubled.
    sql &= "from qrr_raum where RKV_ID='" & Replace(RaumId & "", "'", "''") & "'"
    Dim r As Object = m_ds.GetValue(sql)
    ' r is an Object, so this comparison is late-bound; an empty label, or a result that compares
    ' equal to an empty string, gives the not-found text.
    If r <> String.Empty Then
      Return r
    Else
      Return "keine zugehörigen Rauminformationen gefunden!"
    End If
  End Function

  ''' <summary>
  ''' Shows all cost centres in a pick list with three columns keyed by Kostenid. The chosen key is
  ''' written into cmbKostenstellen, and the update reads KostenID from that combo.
  ''' </summary>
  Private Sub cmdSearchKostenstelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchKostenstelle.Click
    Try
      Dim spalten As New dtSpalten
      spalten.AddNeueSpalte("colKostenID", "Kostenstellen ID", "KostenID", 80, DataGridViewAutoSizeColumnMode.None)
      spalten.AddNeueSpalte("colKostenName", "Kostenstellen", "name", 180, DataGridViewAutoSizeColumnMode.Fill)
      spalten.AddNeueSpalte("colKostenBeschreibung", "Beschreibung", "beschreibung", 180, DataGridViewAutoSizeColumnMode.Fill)
      Dim dtKostenstellen As DataTable = FMKostenLayer.GetAlleKostenstellen(m_ds, False)
      Dim frmAuswahl As New FAuswahl(m_ds, "Auswahl Kostenstellen", Icon.FromHandle(My.Resources.PlugInIcon.GetHicon), "Auswahl Kostenstellen", dtKostenstellen, spalten, "Kostenid")
      frmAuswahl.StartPosition = FormStartPosition.CenterParent
      ' Abbrechen lässt die gewählte Kostenstelle stehen.
      If frmAuswahl.ShowDialog() = DialogResult.OK Then cmbKostenstellen.SelectedValue = frmAuswahl.AuswahlString
      frmAuswahl.Dispose()
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler bei der Auswahl " & ex.Message, ex)
    End Try
  End Sub

#Region "Bilder"

  ''' <summary>
  ''' Opens the document dialog for this row's invnr with the document-server settings from
  ''' PropertyService. Once the dialog closes, the preview is reloaded.
  ''' </summary>
  Private Sub cmdNewImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewImage.Click
    Try

      ' The category and wid must match the values in GetDocumentIDByInventarnr, or the new
      ' picture is never found by invnr.
      Dim f As New FDoc(m_ds, m_PlugInManager, BUMain.DOC_CAT, BUMain.DOC_WID, CStr(m_Row("invnr")), True)
      f.DocServerPath = PropertyService.Get("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
      f.DocServerVerifyPath = PropertyService.Get("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
      f.DocServerTimeOut = PropertyService.Get("RKVView.Documents.Timeout", 120)
      f.DocServerUse = PropertyService.Get("RKVView.Documents.UseDocServer", True)
      f.ShowAddLink = True
      f.ShowEntfernenColumn = True
      f.UseDatabaseForDocuments = True
      f.ShowDialog()
      f.Dispose()
      ' The preview reloads whether or not a picture was added.
      OpenDocument()
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim  " & vbNewLine & ex.Message, ex)
    End Try
  End Sub

  Private Sub cmdDeleteImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteImage.Click
    Try
      ' A docID of 0 means no document is linked to the invnr, and then nothing is removed.
      Dim docID As Integer = GetDocumentIDByInventarnr(m_ds, CStr(m_Row("invnr")))
      If docID > 0 Then
        DocumentHelper.RemoveDocument(m_ds, docID, m_PlugInManager)
        imgPreview.Image = Nothing
      End If
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim löschen des Bildes.", ex)
    End Try
  End Sub

  Private Sub lnkOpenImage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenImage.LinkClicked
    If imgPreview.Image IsNot Nothing Then
      ' Acts only while a preview is shown; the document id is looked up again by invnr.
      DocumentHelper.OpenDocument(GetDocumentIDByInventarnr(m_ds, CStr(m_Row("invnr"))), m_ds)
    End If
  End Sub

  ''' <summary>
  ''' Deletes the file whose path is held in lnkOpenImage.Tag; if the delete fails, the file stays
  ''' in place.
  ''' </summary>
  Private Sub OnExternalImageClosed(ByVal sender As Object, ByVal e As System.EventArgs)
    If lnkOpenImage.Tag IsNot Nothing AndAlso IO.File.Exists(CStr(lnkOpenImage.Tag)) Then
      Try
        IO.File.Delete(CStr(lnkOpenImage.Tag))
      Catch ex As Exception

      End Try
    End If
  End Sub

  ''' <summary>
  ''' Cancels any running load and then starts a new one for the current invnr. If the row has no
  ''' invnr, the old preview stays; if no document is found, the preview is cleared.
  ''' </summary>
  Private Sub OpenDocument()
    Try
      lblNoImFound.Visible = False
      ' Prüfen ob noch ein Job läuft, wenn ja abbrechen. 
      If m_bg.IsBusy Then
        m_bg.CancelAsync()
        ' Waits at most 11 rounds of 200 ms, about 2.2 s; if the worker is still busy afterwards,
        ' RunWorkerAsync throws and the inner catch logs it.
        Dim cnt As Integer = 0
        While m_bg.IsBusy
          Threading.Thread.Sleep(200)
          ' IsBusy is reset only when the completion is delivered on the UI thread, so without
          ' DoEvents the loop would always run to its limit.
          Application.DoEvents()
          cnt += 1
          If cnt > 10 Then
            Exit While
          End If
        End While
      End If

      Try
        If m_Row IsNot Nothing AndAlso IsDBNull(m_Row.Item("invnr")) = False Then
          Dim docID As Integer
          docID = GetDocumentIDByInventarnr(m_ds, CStr(m_Row("invnr")))
          If docID > 0 Then
            Me.m_bg.RunWorkerAsync(docID)
          Else
            imgPreview.Image = Nothing
          End If
        End If
      Catch ex As Exception
        LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden des Bildes (" & m_Row.Item("invnr") & vbNewLine & ex.Message, ex)
      End Try
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim laden des Bildes vom Dokumentenserver." & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Runs on the worker thread and passes the loaded bitmap back as the result. Setting Cancel when
  ''' cancellation is pending makes DocumentOpenCompted skip the result; reading Result of a
  ''' cancelled run would throw.
  ''' </summary>
  Private Sub DocumentOpenAsync(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    Try
      Dim bmp As Bitmap
      bmp = DocumentHelper.GetImageFromDatabaseDocument(m_ds, CInt(e.Argument), "Bitmap")
      e.Result = bmp
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim Laden des Bildes (" & m_Row.Item("invnr") & vbNewLine & ex.Message, ex)
    Finally
      If m_bg.CancellationPending Then
        e.Cancel = True
      End If
    End Try
  End Sub

  Private Sub DocumentReportProgress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
    Try
      ' Values outside the bar's range throw and are ignored.
      prgDoc.Value = e.ProgressPercentage
    Catch

    End Try
  End Sub

  ''' <summary>
  ''' Handles the worker's result by type. An Integer of 20 or more shows the timeout message, and a
  ''' smaller Integer does nothing. An Image is shown directly. A DocJob is checked in the verify
  ''' path; if its status is Ready, the working file is moved to a temp folder, loaded and deleted.
  ''' </summary>
  Private Sub DocumentOpenCompted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
    Try
      prgDoc.Visible = False
      If e.Cancelled = False Then
        If TypeOf e.Result Is Integer Then
          ' e.Result is an Object, so this comparison is late-bound.
          If e.Result >= 20 Then
            lblNoImFound.Visible = True
            lblNoImFound.Text = "Der Dokumentenserver hat leider nicht in der Vorgegebenen Zeit reagiert! Der Vorgang wurde abgebrochen."
            imgPreview.Visible = True
          End If
        ElseIf TypeOf e.Result Is Image Then
          imgPreview.Image = e.Result
        ElseIf TypeOf e.Result Is DocJob Then
          Dim basepath As String = DocServer.SettingDocServerPath
          Dim verifypath As String = DocServer.SettingDocServerVerifyPath
          Dim j As DocJob = CType(e.Result, DocJob)
          ' Prüfen ob Job fertig ist. 
          If IO.File.Exists(IO.Path.Combine(verifypath, j.JobFileName)) Then
            Dim VerifyDocJob As DocJob = DocJob.FromXML(IO.Path.Combine(verifypath, j.JobFileName))
            If VerifyDocJob.JobStatus <> "Ready" Then
              lblNoImFound.Visible = True
              imgPreview.Visible = False
            Else
              ' Job ist im Verify Pfad angekommen. 
              Dim DocPath As String = IO.Path.Combine(basepath, j.JobWorkingFileName)
              Dim TempPath As String = IO.Path.Combine(Info.MyDocuments, "RKV-View\Temp")
              Dim TempDocPath As String = IO.Path.Combine(TempPath, VerifyDocJob.OriginalFileName)
              imgPreview.Image = Nothing
              ' Aufräumen Temp-Directory
              Dim bm As Image
              ' If the working file is missing, the preview stays empty and no message is shown.
              If IO.File.Exists(DocPath) Then
                ' GetFiles throws if the temp folder does not exist, and the outer catch then
                ' reports the error.
                For Each f As String In IO.Directory.GetFiles(TempPath, "*.jpg")
                  Try
                    IO.File.Delete(f)
                    ' The target file must be gone because File.Move throws when the destination
                    ' exists; this delete runs once for each .jpg found.
                    If IO.File.Exists(TempDocPath) Then
                      IO.File.Delete(TempDocPath)
                    End If

                  Catch ex As Exception

                  End Try
                Next

                ' Moving, rather than copying, removes the working file from the server path.
                IO.File.Move(DocPath, TempDocPath)
                Using f As New IO.FileStream(TempDocPath, IO.FileMode.Open, IO.FileAccess.Read)
                  bm = Image.FromStream(f)
                End Using

                imgPreview.Image = bm
                imgPreview.Visible = True
                ' Temp-File löschen 
                IO.File.Delete(TempDocPath)
              End If
            End If
          Else
            MsgBox("Auftrag konnte leider nicht verifizeirt werden! Der Vorgang wurde abgebrochen.", MsgBoxStyle.Exclamation, "")
          End If
        End If
      End If
    Catch ex As Exception
      MsgBox("Fehler beim Verarbeiten der Anforderung!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
    End Try
  End Sub


  ''' <summary>
  ''' Returns the docid of the first t_doc_ext row with the plug-in's category and wid whose rkv_id
  ''' equals the inventory number, or 0 when none matches. After a logged error the function also
  ''' returns 0, the default Integer value.
  ''' </summary>
  Public Shared Function GetDocumentIDByInventarnr(ByVal ds As ISHDataSource, ByVal inventarnr As String) As Integer
    Try
      Dim sql As String = "select docid from t_doc_ext where categoryid=" & BUMain.DOC_CAT & " and wid=" & BUMain.DOC_WID & " and rkv_id='" & Replace(inventarnr, "'", "''") & "'"
      Dim row As DataRow = ds.GetFirstRow(sql)
      If row IsNot Nothing Then
        Return CInt(row("docid"))
      Else
        Return 0
      End If
    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim Auslesen der DocID " & vbNewLine & ex.Message, ex)
    End Try
  End Function

#End Region

  ''' <summary>
  ''' Marks earlier loans as returned, resets the return date, and records the lending date and a
  ''' history entry in the database. It then accepts the row and runs the update path of
  ''' cmdSave_Click, so Verliehen and any other edits are saved. An empty borrower stops everything
  ''' before any write.
  ''' </summary>
  Private Sub cmdVerleihen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerleihen.Click
    Try

      ' Wenn Entlehner leer ist dann kein Verleihen erlauben 
      If txtEntlehner.Text <> String.Empty Then

        ' Vorherige Ausleihen als "zurückgegeben" klassifizieren 
        DBLayer.BuchVerleihenRueckgabe(m_ds, m_Row("id"), 1)

        ' Falls Buch noch Tatsächliche Rückgabedaten hatte, diese entfernen (verhindern das man Eingabe überspringt)
        DBLayer.RueckgabedatumRuecksetzen(m_ds, m_Row("id"))

        cmdVerleihen.Enabled = False
        cmdRueckgabe.Enabled = True
        dtpVerleih.Checked = True
        dtpTatRueckgabe.Checked = False

        m_Row("verleihdatum") = dtpVerleih.Value
        m_Row("Verliehen") = 1
        DBLayer.SetVerleihdatum(m_ds, m_Row("id"), dtpVerleih.Value) ' Verleihdatum eintragen
        ' Converting through ToString and back drops the sub-second part of the date.
        DBLayer.InsertBuchAktion(m_ds, m_Row("id"), CDate(dtpVerleih.Value.ToString), "Verleihen", txtEntlehner.Text.ToString) ' Buchhistorie Eintragen

        ' Accepting here leaves the row Unchanged before the save; cmdSave_Click still writes
        ' every column from the row.
        m_Row.AcceptChanges()
        ' Speichern
        cmdSave_Click(Me, Nothing)

        ' Meldung ausgeben
        MsgBox("Buch erfolgreich gespeichert(Verliehen).", MsgBoxStyle.Information)

      Else
        MsgBox("Es muss ein Entlehner angegeben werden.", MsgBoxStyle.Information)
      End If

    Catch ex As Exception
      LogHandler.ShowError(GetType(ucDetails), "Fehler beim Verleihen eines Buches" + ex.Message, ex)
    End Try

  End Sub


End Class
