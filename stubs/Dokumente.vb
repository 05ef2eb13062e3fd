' Stand-in for the host's document store (ISH.BLL.LROOE.FDoc, ISH.BLL.Documents.DocumentHelper):
' documents kept in the table t_doc_ext of the data source. The document server (DocServerLib)
' and ObjectKeyProvider are only declared, for branches the plug-in never reaches.
Imports System.IO
Imports ISH.XMLStructure
Imports ISH.BLL.Documents

Namespace ISH.BLL.LROOE

    ''' <summary>Lists the documents of a category, word and key; adds files and removes them.</summary>
    Public Class FDoc
        Inherits Form
        Private ReadOnly m_ds As ISHDataSource
        Private ReadOnly m_Category, m_WID As Integer
        Private ReadOnly m_Key As String
        Private ReadOnly m_AllowWrite As Boolean
        Private ReadOnly lnkAdd As New LinkLabel With {.Text = "Dokument hinzufügen...", .Dock = DockStyle.Bottom}
        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
            .AutoGenerateColumns = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        Private ReadOnly colEntfernen As New DataGridViewButtonColumn With {.Text = "Entfernen", .UseColumnTextForButtonValue = True, .Width = 80}

        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property UseDatabaseForDocuments As Boolean

        Public Sub New(ds As ISHDataSource, Manager As ISH.PlugInLib.PlugInManager, CategoryID As Integer, WID As Integer, Key As String, AllowWrite As Boolean)
            m_ds = ds
            m_Category = CategoryID
            m_WID = WID
            m_Key = Key
            m_AllowWrite = AllowWrite
            Text = "Dokumente - " & Key
            Size = New Size(500, 350)
            Grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = "Datei", .DataPropertyName = "FileName", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = "Angelegt", .DataPropertyName = "CRDAT", .Width = 130})
            Grid.Columns.Add(colEntfernen)
            Controls.Add(Grid)
            Controls.Add(lnkAdd)
            CancelButton = New Button With {.Text = "Schließen", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
            Controls.Add(CType(CancelButton, Button))
            AddHandler lnkAdd.LinkClicked, Sub()
                                               Using dlg As New OpenFileDialog
                                                   If dlg.ShowDialog(Me) = DialogResult.OK Then AddFile(dlg.FileName)
                                               End Using
                                           End Sub
            AddHandler Grid.CellContentClick, Sub(s, e)
                                                  If e.RowIndex >= 0 AndAlso e.ColumnIndex = colEntfernen.Index Then
                                                      DocumentHelper.RemoveDocument(m_ds, CInt(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView)("DocID")), Manager)
                                                      LoadDocuments()
                                                  End If
                                              End Sub
            AddHandler Grid.CellDoubleClick, Sub(s, e)
                                                 If e.RowIndex >= 0 Then DocumentHelper.OpenDocument(CInt(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView)("DocID")), m_ds)
                                             End Sub
            ShowAddLink = True
            ShowEntfernenColumn = True
            LoadDocuments()
        End Sub

        Public Property ShowAddLink As Boolean
            Get
                Return lnkAdd.Visible
            End Get
            Set(value As Boolean)
                lnkAdd.Visible = value AndAlso m_AllowWrite
            End Set
        End Property

        Public Property ShowEntfernenColumn As Boolean
            Get
                Return colEntfernen.Visible
            End Get
            Set(value As Boolean)
                colEntfernen.Visible = value AndAlso m_AllowWrite
            End Set
        End Property

        Public Sub LoadDocuments()
            Grid.DataSource = m_ds.RunQuery("select DocID, FileName, CRDAT from t_doc_ext where CategoryID=" & m_Category & " and WID=" & m_WID &
                                            " and RKV_ID='" & m_Key.Replace("'", "''") & "' order by DocID")
        End Sub

        Public Sub AddFile(FileName As String)
            m_ds.ExcecuteNonQuery("insert into t_doc_ext (CategoryID, WID, RKV_ID, FileName, Data, CRDAT) values (@cat, @wid, @key, @name, @data, @crdat)",
                {m_ds.GetNewParameter("cat", m_Category), m_ds.GetNewParameter("wid", m_WID), m_ds.GetNewParameter("key", m_Key),
                 m_ds.GetNewParameter("name", Path.GetFileName(FileName)), m_ds.GetNewParameter("data", File.ReadAllBytes(FileName)), m_ds.GetNewParameter("crdat", Now)})
            LoadDocuments()
        End Sub
    End Class

End Namespace

Namespace ISH.BLL.Documents

    Public Class DocumentHelper
        Public Shared Function GetImageFromDatabaseDocument(ds As ISHDataSource, DocID As Integer, Kind As String) As Bitmap
            Dim data = CType(ds.GetValue("select Data from t_doc_ext where DocID=" & DocID), Byte())
            Using ms As New MemoryStream(data)
                Return New Bitmap(ms)
            End Using
        End Function

        ''' <summary>Writes the document to a temporary file and opens it with the desktop's handler.</summary>
        Public Shared Sub OpenDocument(DocID As Integer, ds As ISHDataSource)
            Dim row = ds.GetFirstRow("select FileName, Data from t_doc_ext where DocID=" & DocID)
            Dim file = Path.Combine(Path.GetTempPath, DocID & "_" & row("FileName").ToString)
            IO.File.WriteAllBytes(file, CType(row("Data"), Byte()))
            Try
                ' Mono does not hand a file that is not executable to the desktop: xdg-open does.
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & file & """") Else Process.Start(file)
            Catch ex As Exception
                ISH.LogHandler.ShowError(GetType(DocumentHelper), "Kein Programm zum Öffnen von " & file & " gefunden.", ex)
            End Try
        End Sub

        Public Shared Sub RemoveDocument(ds As ISHDataSource, DocID As Integer, Manager As ISH.PlugInLib.PlugInManager)
            ds.ExcecuteNonQuery("delete from t_doc_ext where DocID=" & DocID)
        End Sub
    End Class

End Namespace

Namespace DocServerLib

    ''' <summary>Declared only: the document server is not used by the stand-in.</summary>
    Public Class DocServer
        Public Shared Property SettingDocServerPath As String = ""
        Public Shared Property SettingDocServerVerifyPath As String = ""
    End Class

    ''' <summary>Declared only: a document-server job.</summary>
    Public Class DocJob
        Public Property JobFileName As String
        Public Property JobWorkingFileName As String
        Public Property OriginalFileName As String
        Public Property JobStatus As String

        Public Shared Function FromXML(FileName As String) As DocJob
            Using reader As New StreamReader(FileName)
                Return CType(New Xml.Serialization.XmlSerializer(GetType(DocJob)).Deserialize(reader), DocJob)
            End Using
        End Function
    End Class

End Namespace

Namespace ISH.BLL.Common

    ''' <summary>Declared only: object keys of the CAD selection, for a branch nothing calls.</summary>
    Public Class ObjectKeyProvider
        Public Shared Function GetFloorIds_FromROOMs_SQLIn() As String
            Return ""
        End Function

        Public Shared Function GetRKVIds_FromCurrentSel_SQLIn(Layer As String) As String
            Return ""
        End Function
    End Class

End Namespace
