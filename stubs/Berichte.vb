' Stand-in for the host's report window (ISH.BLL.LROOE.FReports). The report renderer is not
' rebuilt: a report is the query in ReportsPath\<group>\<report>.sql; the window fills in the SQL
' parameters, lets the plug-in update the data (UpdateReportDataSetEvent) and shows it in a grid.
Imports System.Data.Common
Imports System.IO
Imports ISH.XMLStructure

Namespace ISH.BLL.LROOE

    Public Enum ReportWindowStyle
        NONE
        Free
        WindowNormal
        WindowModal
    End Enum

    Public Enum EnumReportAusgabe
        Vorschau
        Bildschirm
        EnumRaReportViewer
    End Enum

    Public Class UpdateReportDataSetEventArgs
        Inherits EventArgs
        Public ReadOnly Property ReportName As String
        Public ReadOnly Property Data As DataTable
        Public Property UpdatedData As DataTable

        Public Sub New(ReportName As String, Data As DataTable)
            Me.ReportName = ReportName
            Me.Data = Data
        End Sub
    End Class

    Public Class FReports
        Inherits Form

        Public Enum FilterScope
            Primary
            Custom
            ausserPersonalstelle
            RestrictTo859000XXXXXX
        End Enum

        Public Event UpdateReportDataSetEvent(sender As Object, e As UpdateReportDataSetEventArgs)
        Public Event ArrangeReportWindows(sender As Object, e As EventArgs)
        Public Event MinimizeReportWindows(sender As Object, e As EventArgs)
        Public Event RestoreReportWindows(sender As Object, e As EventArgs)

        Private ReadOnly m_Folder As String
        Private ReadOnly m_Connection As DbConnection
        Private ReadOnly cmbReport As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private ReadOnly lblParameter As New Label With {.AutoSize = True}
        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public ReadOnly Property ID As Guid = Guid.NewGuid
        Public Property Filter As FilterScope
        Public Property SelectedObjects As String
        Public Property ObjectList As String()
        Public ReadOnly Property SQLParameters As New Dictionary(Of String, String)
        Public ReadOnly Property ReportParameters As New List(Of Microsoft.Reporting.WinForms.ReportParameter)

        Public Sub New(ReportsPath As String, Group As String, ObjectIDs As String(), Connection As DbConnection, TempObjPath As String,
                       UserName As String, Style As ReportWindowStyle, Optional Ausgabe As EnumReportAusgabe = EnumReportAusgabe.Vorschau)
            m_Folder = Path.Combine(ReportsPath, Group)
            m_Connection = Connection
            Text = "Berichte (" & Group & ") - " & UserName
            Size = New Size(900, 500)
            If Directory.Exists(m_Folder) Then
                cmbReport.Items.AddRange(Directory.GetFiles(m_Folder, "*.sql").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n).ToArray)
            End If
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
            bar.Controls.Add(cmbReport)
            bar.Controls.Add(NewButton("Anzeigen", Sub() If SelectedReport <> "" Then RunReport()))
            bar.Controls.Add(NewButton("Anordnen", Sub() RaiseEvent ArrangeReportWindows(Me, EventArgs.Empty)))
            bar.Controls.Add(NewButton("Minimieren", Sub() RaiseEvent MinimizeReportWindows(Me, EventArgs.Empty)))
            bar.Controls.Add(NewButton("Wiederherstellen", Sub() RaiseEvent RestoreReportWindows(Me, EventArgs.Empty)))
            bar.Controls.Add(lblParameter)
            Controls.Add(Grid)
            Controls.Add(bar)
        End Sub

        Private Function NewButton(Caption As String, Action As Action) As Button
            Dim cmd As New Button With {.Text = Caption, .AutoSize = True}
            AddHandler cmd.Click, Sub() Action()
            Return cmd
        End Function

        Public Property SelectedReport As String
            Get
                Return cmbReport.Text
            End Get
            Set(value As String)
                If Not cmbReport.Items.Contains(value) Then cmbReport.Items.Add(value)
                cmbReport.SelectedItem = value
            End Set
        End Property

        Public Property SelectReportEnabled As Boolean
            Get
                Return cmbReport.Enabled
            End Get
            Set(value As Boolean)
                cmbReport.Enabled = value
            End Set
        End Property

        ''' <summary>Runs the selected report's query with the SQL parameters put in, and shows the rows.</summary>
        Public Sub RunReport()
            Dim sql = File.ReadAllText(Path.Combine(m_Folder, SelectedReport & ".sql"))
            For Each p In SQLParameters.OrderByDescending(Function(x) x.Key.Length)
                sql = sql.Replace(p.Key, p.Value)
            Next
            Dim data As New DataTable
            Try
                Using cmd = m_Connection.CreateCommand()
                    cmd.CommandText = ISHDataSource.ToSqlite(sql)
                    data.Load(cmd.ExecuteReader())
                End Using
            Catch ex As Exception
                ' A report whose parameters only its own caller sets (e.g. "Ausgabe") fails here.
                LogHandler.ShowError(GetType(FReports), "Fehler beim Erstellen des Berichts " & SelectedReport & vbNewLine & ex.Message, ex)
                Return
            End Try
            Dim e As New UpdateReportDataSetEventArgs(SelectedReport, data)
            RaiseEvent UpdateReportDataSetEvent(Me, e)
            Dim shown = If(e.UpdatedData, data)
            Grid.DataSource = Nothing
            Grid.Columns.Clear()
            Grid.DataSource = shown
            ' Mono's grid leaves Byte() columns out: the images (the QR codes) get an image column.
            For Each c As DataColumn In shown.Columns
                If c.DataType Is GetType(Byte()) AndAlso Not Grid.Columns.Contains(c.ColumnName) Then
                    Grid.Columns.Add(New DataGridViewImageColumn With {.Name = c.ColumnName, .HeaderText = c.ColumnName, .DataPropertyName = c.ColumnName, .Width = 200, .ImageLayout = DataGridViewImageCellLayout.Zoom})
                    For Each r As DataGridViewRow In Grid.Rows
                        r.Height = 200
                    Next
                End If
            Next
            lblParameter.Text = String.Join("  ", ReportParameters.Select(Function(p) p.Name & ": " & String.Join(", ", p.Values)))
        End Sub
    End Class

End Namespace

Namespace Microsoft.Reporting.WinForms

    ''' <summary>Stand-in for the report viewer's parameter (the viewer package is not served here).</summary>
    Public Class ReportParameter
        ''' <summary>
        ''' Name is read-only, and Values is a List(Of String) that only the single name-and-value
        ''' constructor fills, unlike the report viewer's ReportParameter, whose Name can be set,
        ''' whose Values is a StringCollection, which also has a Visible property and which has
        ''' constructors taking no value, one value or several values.
        ''' </summary>
        Public ReadOnly Property Name As String
        Public ReadOnly Property Values As New List(Of String)

        Public Sub New(Name As String, Value As String)
            Me.Name = Name
            Values.Add(Value)
        End Sub
    End Class

End Namespace
