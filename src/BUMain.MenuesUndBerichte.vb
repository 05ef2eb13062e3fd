' Handles the context menu, filter controls and report windows of the book inventory grid dgInv,
' whose rows come from the DataTable m_Inventar. Menu actions change that table directly: a delete
' sets a del flag in T_BU_INVENTAR and drops the row locally, a new book is edited in a modal
' ucDetails form, and the SELECTED checkboxes are set in bulk. Rows above or below the selection
' can also be marked Deleted so they drop out of view until they are restored. Each open FReports
' window is held in m_ReportWindows, keyed by its ID. The windows' events tile, minimize or
' restore all of them, and UpdateReportDataset filters or extends each report's data before
' display.
Imports ISH.PlugInLib
Imports System.IO
Imports ISH.ISH2DEngine
Imports System.Data.OleDb
Imports ISH.BLL
Imports ISH.BLL.Common
Imports ISH.BLL.LROOE
Imports ISH.RKVView.CommonUIControls
Imports ISH.RKVView.CommonUIControls.Tools
Imports System.Linq
Imports ISH.XMLStructure
Imports ISH.ISH2DEngine.ISHGraphObjects

Partial Public Class BUMain
    Inherits AbstractPlugInUC

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        If dgInv.SelectedRows.Count > 0 Then
            Dim drView As DataRowView = dgInv.SelectedRows(0).DataBoundItem
            ' The record is soft-deleted: only the del flag is set, so the database row stays in
            ' place. The local row is then removed and accepted, so m_Inventar holds no pending
            ' change for it.
            If MsgBox("Wollen Sie dieses Buch(" & drView.Item("invnr") & ") wirklich löschen?", vbQuestion Or vbYesNo, "Löschen...") = vbYes Then
                m_ds.ExcecuteNonQuery("update T_BU_INVENTAR set del=1 WHERE ID=" & CLng(drView.Item("ID")))
                ' The details panel is cleared first, so it no longer points at a row that is
                ' about to leave the table.
                m_Details.SelectRow(Nothing)
                m_Inventar.Rows.Remove(drView.Row)
                m_Inventar.AcceptChanges()
            End If
        End If
    End Sub

    Private Sub mnuNew_Click(sender As Object, e As EventArgs) Handles mnuNew.Click
        Dim oFrm As New Form
        ' The new DataRow comes from m_Inventar, so it already has the table's schema. ucDetails
        ' fills it and exposes it again as NewRow.
        Dim ucDet As New ucDetails(m_ds, m_SecPolicy, True, m_Inventar.NewRow(), m_PlugInManager)
        oFrm.Size = New Size(920, 850)
        oFrm.FormBorderStyle = FormBorderStyle.Sizable
        oFrm.CancelButton = ucDet.CancelButton
        oFrm.StartPosition = FormStartPosition.CenterParent
        oFrm.ControlBox = False
        oFrm.Controls.Add(ucDet)

        oFrm.ShowInTaskbar = False
        ' The row joins the table before the dialog opens, so it exists in m_Inventar while the
        ' user edits it.
        m_Inventar.Rows.Add(ucDet.NewRow)

        oFrm.ShowDialog()

        ' NeuLaden is read through the type, not the instance. When it is set, the grid is
        ' refilled and the new ID is selected. Otherwise the placeholder row added before the
        ' dialog is taken out again.
        If ucDetails.NeuLaden Then
            DataGridViewServiceProvider.Fill(Me.dgInv, m_Inventar)
            lblFilter.Text = "Anzahl: " & m_Inventar.Rows.Count
            FMCommon.SucheZeileUndMarkiere(dgInv, ucDet.NewRow.Item("ID"), "ID")
        Else
            m_Inventar.Rows.Remove(ucDet.NewRow)
        End If
        oFrm.Dispose()

    End Sub

    Private Sub mnuSelectAll_Click(sender As Object, e As EventArgs) Handles mnuSelectAll.Click
        SelectRows(1)
    End Sub

    Private Sub mnuDeselectAll_Click(sender As Object, e As EventArgs) Handles mnuDeselectAll.Click
        SelectRows(0)
    End Sub

    Private Sub mnuInvert_Click(sender As Object, e As EventArgs) Handles mnuInvert.Click
        SelectRows(2)
    End Sub

    ''' <summary>
    ''' Selected is a mode: 0 clears every checkbox, 1 sets every one, 2 inverts each (DBNull counts
    ''' as unchecked).
    ''' </summary>
    Private Sub SelectRows(ByVal Selected As Integer)

        ' A non-Nothing GetChanges means m_Inventar has pending edits, and the detail selection is
        ' reset before the checkboxes change.
        If m_Inventar.GetChanges Is Nothing = False Then
            m_Details.SelectRow(Nothing)
            dgInv_SelectionChanged(Me, EventArgs.Empty)
        End If

        Dim drView As DataRowView
        For Each dgInvRow As DataGridViewRow In dgInv.Rows
            drView = dgInvRow.DataBoundItem
            If Selected = 0 Then
                drView.Item("SELECTED") = False
            ElseIf Selected = 1 Then
                drView.Item("SELECTED") = True
            ElseIf Selected = 2 Then
                ' In invert mode, an unchecked DBNull becomes True and True becomes False.
                drView.Item("SELECTED") = IsDBNull(drView.Item("SELECTED")) OrElse Not drView.Item("SELECTED")
            End If
        Next

        ' Accepting here keeps checkbox changes from counting as pending edits. It also commits
        ' any rows marked Deleted by mnuFirstLine or mnuLastLine, which mnuUncutLines can then no
        ' longer restore.
        m_Inventar.AcceptChanges()

    End Sub

    Private Sub mnuFirstLine_Click(sender As Object, e As EventArgs) Handles mnuFirstLine.Click

        ' Every grid row with a lower index than the selected row is marked Deleted, which hides
        ' the rows above the selection. For example, with the row at index 3 selected, rows 0 to 2
        ' disappear.
        If dgInv.SelectedRows.Count > 0 Then
            Dim lngSelectedRowIndex As Integer = dgInv.SelectedRows(0).Index
            ' Walks backwards so each Delete does not shift the indexes still to be visited.
            For i As Integer = dgInv.Rows.Count - 1 To 0 Step -1
                If dgInv.Rows(i).Index < lngSelectedRowIndex Then
                    CType(dgInv.Rows(i).DataBoundItem, DataRowView).Delete()
                End If
            Next
        End If

    End Sub

    Private Sub mnuLastLine_Click(sender As Object, e As EventArgs) Handles mnuLastLine.Click
        If dgInv.SelectedRows.Count > 0 Then
            Dim lngSelectedRowIndex As Integer = dgInv.SelectedRows(0).Index
            ' This mirrors mnuFirstLine but marks the rows after the selected one, so the
            ' selection and everything above it stay visible.
            For i As Integer = dgInv.Rows.Count - 1 To 0 Step -1
                If dgInv.Rows(i).Index > lngSelectedRowIndex Then
                    CType(dgInv.Rows(i).DataBoundItem, DataRowView).Delete()
                End If
            Next
        End If
    End Sub

    Private Sub mnuUncutLines_Click(sender As Object, e As EventArgs) Handles mnuUncutLines.Click
        ' RejectChanges returns a Deleted row to its earlier state, which undoes the hiding done
        ' by the two line-cut menus. The final AcceptChanges leaves the table with no pending
        ' changes.
        For Each dtRow As DataRow In m_Inventar.Rows
            If dtRow.RowState = DataRowState.Deleted Then
                dtRow.RejectChanges()
            End If
        Next

        m_Inventar.AcceptChanges()
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KopierenToolStripMenuItem.Click

        Try
            ' With no selected row, SelectedRows(0) throws, and the Catch turns that into the copy
            ' error message.
            Dim dv As DataRowView = CType(dgInv.SelectedRows(0).DataBoundItem, DataRowView)

            Dim oFrm As New FCopyBook(m_ds, CType(dv("ID"), Integer), dv("Titel"))
            oFrm.StartPosition = FormStartPosition.CenterParent
            oFrm.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
            oFrm.ShowDialog()
            oFrm.Dispose()
            ' The list is reloaded after the copy dialog closes, whatever the dialog did.
            LoadData()
        Catch ex As Exception
            MsgBox("Fehler beim kopieren. " & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Public Overrides Sub GraphDocChanged(GraphDoc As ISHDocuments.ISHGDocument)
    End Sub

    Public Overrides Sub InitializeContainerForm()
    End Sub

    ''' <summary>
    ''' The function has no Return, so it yields the default value False.
    ''' </summary>
    Public Overrides Function InitializePlugIn(GraphDoc As ISHDocuments.ISHGDocument, CurrXMLDoc As XMLDocument.XMLDoc) As Boolean

    End Function

    Public Overrides Function ShutDownPlugIn() As Boolean
        ' Open report windows are closed before the plug-in reports a successful shutdown.
        CloseAllReportWindows()
        Return True
    End Function

    Public Overrides Sub XMLDocChanged(CurrXMLDoc As XMLDocument.XMLDoc)
        ' Both caches are emptied whenever the XML document changes, so no entries from the
        ' previous document carry over.
        m_SelectCache.Clear()
        m_ImageCache.Clear()
        RegisterExternalDelegate()
    End Sub

    Private Sub dgInv_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles dgInv.CellContextMenuStripNeeded
        Try
            ' The row under the right-click is selected, so the menu handlers that read
            ' SelectedRows(0) act on that row. A header cell has RowIndex -1, which throws here
            ' and is logged.
            dgInv.Rows(e.RowIndex).Selected = True
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(BUMain), "Fehler  " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgInv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgInv.CellClick

        ' The checkbox is toggled by hand on any click in the SELECTED column, treating DBNull as
        ' unchecked. Accepting afterwards keeps the toggle from counting as a pending edit.
        If e.ColumnIndex = Me.colSelected.Index AndAlso e.RowIndex >= 0 Then
            Dim boolCellValue As Object = dgInv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If IsDBNull(boolCellValue) Then boolCellValue = False
            dgInv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not boolCellValue
            m_Inventar.AcceptChanges()
        End If

    End Sub

    Private Sub chkRaumZuw_CheckedChanged(sender As Object, e As EventArgs) Handles chkRaumZuw.CheckedChanged
        ' This only re-filters the loaded rows using the current filter text; it does not reload
        ' them.
        FillList(filterboxBuch.SetFiltertext, True)
    End Sub

    Private Sub chkGeloeschte_CheckedChanged(sender As Object, e As EventArgs) Handles chkGeloeschte.CheckedChanged
        LoadData()
    End Sub

    Private Sub chkVerlieheneAnzeigen_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerlieheneAnzeigen.CheckedChanged
        LoadData()
    End Sub

    Private Sub cmbFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilter.SelectedIndexChanged
        ' A SelectedValue of -1 skips the reload. The date pickers below follow the same rule, so
        ' their changes only reload data while cmbFilter holds another value.
        If cmbFilter.SelectedValue <> -1 Then LoadData()
    End Sub

    Private Sub cmbFilterTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilterTyp.SelectedIndexChanged
    End Sub

    Private Sub cmbFilterKategorie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilterKategorie.SelectedIndexChanged
    End Sub

    Private Sub dtpFilterVon_ValueChanged(sender As Object, e As EventArgs) Handles dtpFilterVon.ValueChanged
        If cmbFilter.SelectedValue <> -1 Then LoadData()
    End Sub

    Private Sub dtpFilterBis_ValueChanged(sender As Object, e As EventArgs) Handles dtpFilterBis.ValueChanged
        If cmbFilter.SelectedValue <> -1 Then LoadData()
    End Sub

    Private Sub chkAusgebbareBuecher_CheckedChanged(sender As Object, e As EventArgs) Handles chkAusgebbareBuecher.CheckedChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub Reports_Click(sender As Object, e As EventArgs)
        Try

            Dim strID() As String = {"000000-000-000"}
            Dim strTempObjPath As String = ""
            Dim ids As String = ""

            ' EndEdit commits an unfinished checkbox edit, so the loop reads the value the user
            ' last set.
            dgInv.EndEdit()
            For Each dgInvRow As DataGridViewRow In dgInv.Rows
                Dim selected As Object = dgInvRow.Cells(colSelected.Name).Value
                If IsDBNull(selected) Then selected = False
                If selected = True Then
                    ' The IDs of checked rows build a comma list. For example, checked IDs 5 and 9
                    ' give "5,9," and the TrimEnd below turns that into "5,9". With nothing
                    ' checked, the list stays empty.
                    ids = ids & CType(dgInvRow.DataBoundItem, DataRowView).Item("ID") & ","
                End If
            Next

            ids = ids.TrimEnd(",".ToCharArray)

            Dim transferPath As String = PlugInManager.ReportsPath

            ' The report window gets the BU report group, the data connection and the current
            ' user's name. The checked IDs travel separately as the @ids SQL parameter.
            Dim oFrm As New FReports(transferPath, "BU", strID, m_ds.Connection, strTempObjPath, LROOESecurityProvider.CurrentUser.Name, ReportWindowStyle.Free, EnumReportAusgabe.Vorschau)
            oFrm.Filter = FReports.FilterScope.Custom
            AddHandler oFrm.FormClosing, AddressOf ReportFormClosing
            AddHandler oFrm.ArrangeReportWindows, AddressOf ArrangeReportWindows
            AddHandler oFrm.MinimizeReportWindows, AddressOf MinimizeWindows
            AddHandler oFrm.RestoreReportWindows, AddressOf RestoreWindows
            AddHandler oFrm.UpdateReportDataSetEvent, AddressOf UpdateReportDataset
            oFrm.SQLParameters.Add("@ids", ids)
            ' Registering the window by ID makes it part of the arrange, minimize and restore
            ' group, and of the shutdown close.
            m_ReportWindows.Add(oFrm.ID, oFrm)

            oFrm.StartPosition = FormStartPosition.CenterScreen
            oFrm.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReportFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Try
            Dim frm As FReports = CType(sender, FReports)
            Dim FormID As Guid = frm.ID
            ' The window is removed from the dictionary unless it is tagged "IGNORE".
            ' CloseAllReportWindows sets that tag because it is enumerating the dictionary at the
            ' time, and removing an entry during that loop would throw.
            If m_ReportWindows.ContainsKey(FormID) AndAlso frm.Tag <> "IGNORE" Then
                m_ReportWindows.Remove(FormID)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CloseAllReportWindows()
        Try
            For Each value As FReports In m_ReportWindows.Values
                value.Tag = "IGNORE"
                value.Close()
                value.Dispose()
            Next
            ' The dictionary is emptied in one step after the loop, once every window is closed
            ' and disposed.
            m_ReportWindows.Clear()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateReportWindows()
        ' Every registered report window receives the same object list and current selection,
        ' taken from ObjectKeyProvider.
        Dim ObjList() As String = ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn().Split(",".ToCharArray)
        Dim SelObjects As String = ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")

        For Each value As FReports In m_ReportWindows.Values
            value.SelectedObjects = SelObjects
            value.ObjectList = ObjList
        Next
    End Sub

    Private Sub ArrangeReportWindows(ByVal sender As Object, ByVal e As EventArgs)
        Dim s As Screen = Screen.FromHandle(CType(sender, FReports).Handle)

        ' The windows are tiled side by side across the working area of the screen holding the
        ' sender. For example, a width of 1920 and three windows give widths of 640 at x = 0, 640
        ' and 1280. The event only comes from a registered window, so Count is at least 1.
        Dim w As Integer = CInt(s.WorkingArea.Width / m_ReportWindows.Count)
        Dim intA As Integer = 0
        For Each value As Form In m_ReportWindows.Values
            value.WindowState = FormWindowState.Normal
            value.Location = New Point(w * intA, 0)
            value.Size = New Size(w, s.WorkingArea.Height)
            intA += 1
        Next
    End Sub

    Private Sub MinimizeWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each value As Form In m_ReportWindows.Values
            value.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Private Sub RestoreWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each value As Form In m_ReportWindows.Values
            value.WindowState = FormWindowState.Normal
        Next
    End Sub

    Private Sub UpdateReportDataset(ByVal sender As Object, ByVal e As UpdateReportDataSetEventArgs)

        Try

            ' The book list reports get a copy of their data. Rows are filtered only when the
            ' user's GroupLevel is above 100. Levels 500 and 600 have their own rules, and any
            ' other level above 100 keeps every row.
            If e.ReportName.Contains("Buchliste(Alle)") OrElse e.ReportName = "Ausgeborgte Bücher" OrElse e.ReportName = "Buchliste(Auswahl)" OrElse e.ReportName = "Rückgabe überfällig" OrElse e.ReportName = "Wieoft wurden die Bücher ausgeborgt" Then
                e.UpdatedData = e.Data.Copy


                If m_SecPolicy.GroupLevel > 100 Then
                    Dim bRechteOK As Boolean = False
                    Dim alRemoveRows As New ArrayList
                    ' These are the current user's group IDs, compared below against each row's
                    ' semicolon list in rechtegruppen.
                    Dim objGroupIDs As Object = FMCommon.GetGroupIdsByUserID(m_ds, LROOESecurityProvider.CurrentUser.ID)
                    For Each row As DataRow In e.UpdatedData.Rows
                        bRechteOK = False
                        ' At level 500, a row is removed only if neither the book's nor the
                        ' library's RKV object allows reading and no group matches. For example,
                        ' rechtegruppen "3;7;" splits to "3" and "7", and either one being among
                        ' the user's groups keeps the row.
                        If m_SecPolicy.GroupLevel = 500 Then ' Obfrau
                            Try
                                Dim secBuPolicy As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BuRKVID") & "")
                                Dim secBiPolicy As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BibRKVID") & "")
                                Dim arrGroupIDs() As String = row("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                For Each strGroupID As String In arrGroupIDs
                                    If objGroupIDs.Contains(strGroupID) Then
                                        bRechteOK = True
                                        Exit For
                                    End If
                                Next
                                If Not secBuPolicy.AllowRead AndAlso Not secBiPolicy.AllowRead AndAlso Not bRechteOK Then
                                    alRemoveRows.Add(row)
                                End If
                                Continue For
                            Catch ex As Exception
                                ' When the permission lookup fails for a row, that row is removed.
                                alRemoveRows.Add(row)
                            End Try
                        ElseIf m_SecPolicy.GroupLevel = 600 Then  ' HWT
                            Try
                                Dim secBuPolicy As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ProvidedName, row("BuRKVID") & "")
                                Dim arrGroupIDs() As String = row("rechtegruppen").ToString.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                For Each strGroupID As String In arrGroupIDs
                                    If objGroupIDs.Contains(strGroupID) Then
                                        bRechteOK = True
                                        Exit For
                                    End If
                                Next
                                If Not bRechteOK Then
                                    alRemoveRows.Add(row)
                                End If
                            Catch ex As Exception
                                alRemoveRows.Add(row)
                            End Try
                        End If
                    Next
                    ' Rows are collected first and removed after the loop, because removing from
                    ' e.UpdatedData.Rows while enumerating it would throw.
                    For Each row As DataRow In alRemoveRows
                        e.UpdatedData.Rows.Remove(row)
                    Next
                End If
                e.UpdatedData.AcceptChanges()

            ElseIf e.ReportName = "QR-Code Buch" OrElse e.ReportName = "QRCode 24mm" Then
                e.UpdatedData = e.Data.Copy

                ' The InvQR column is recreated as a Byte() column, so each row can carry the
                ' encoded image whatever the incoming data held.
                If e.UpdatedData.Columns.Contains("InvQR") Then e.UpdatedData.Columns.Remove("InvQR")
                e.UpdatedData.Columns.Add("InvQR", GetType(Byte()))

                Dim strWebURL As String = FMWebLayer.GetRKVViewWebURL(m_ds)
                If e.ReportName = "QRCode 24mm" Then
                    If strWebURL = "" Then
                        MsgBox("Der Link für RKV-View Web wurde nicht gefunden.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
                    Else
                        ' A trailing slash is added if missing, so the link becomes the base, then
                        ' "#/goto?buch=", then the inventory number. If no base is found, the
                        ' message appears and the bare inventory number is encoded.
                        If Not strWebURL.Trim.EndsWith("/") Then strWebURL = strWebURL.Trim & "/"
                    End If
                End If

                For Each row As DataRow In e.UpdatedData.Rows
                    Dim valInvNr As String = row.Item("invnr").ToString
                    If e.ReportName = "QRCode 24mm" AndAlso strWebURL <> "" Then
                        valInvNr = strWebURL & "#/goto?buch=" & valInvNr
                    End If
                    Dim oBitmap As Bitmap = CType(ISH.QRCode.QRCode.GetQRCode(valInvNr, 200, ISH.QRCode.QRCode.BorderSize.None), System.Drawing.Bitmap)
                    ' The QR image is cloned to 1 bit per pixel, saved as BMP into memory, and
                    ' copied into a byte array sized to the stream length. Both bitmaps and the
                    ' stream are disposed on each pass.
                    Dim oBitmap2 As Bitmap = oBitmap.Clone(New Rectangle(0, 0, oBitmap.Width, oBitmap.Height), Imaging.PixelFormat.Format1bppIndexed)
                    oBitmap.Dispose()
                    Dim ms As New MemoryStream
                    oBitmap2.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                    Dim barSave(ms.Length - 1) As Byte
                    ms.Position = 0
                    ms.Read(barSave, 0, barSave.Length)
                    ms.Dispose()
                    row.Item("InvQR") = barSave

                    oBitmap2.Dispose()

                Next
                e.UpdatedData.AcceptChanges()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs)
        ' This opens the book management topic inside the compiled help file through
        ' PlugInManager.
        PlugInManager.ShowHelp(Me, "ms-its:hilfesystem.chm::/Buechermanagement.chm::/Buechermanagement.htm#BuchUeberschrift")
    End Sub
End Class
