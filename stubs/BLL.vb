' Stand-in for the host's business helpers (ISH.BLL): grid and table helpers, the insert manager,
' cost centres, web address, document categories and words, and the pick dialogs. Not the host's code.
Imports System.Data.Common
Imports ISH.XMLStructure

Namespace ISH.BLL

    Public Class FMCommon

        ''' <summary>Puts a first row with Text in the display column (and -1 in another value column).</summary>
        Public Shared Sub InsertLeerzeileToDatatable(dt As DataTable, ValueColumn As String, DisplayColumn As String, Text As String)
            Dim row = dt.NewRow
            row(DisplayColumn) = Text
            If Not String.Equals(ValueColumn, DisplayColumn, StringComparison.OrdinalIgnoreCase) Then row(ValueColumn) = -1
            dt.Rows.InsertAt(row, 0)
        End Sub

        Public Shared Function GetDistinctWerteAusEinerSpalte(ds As ISHDataSource, Column As String, Table As String, Where As String) As DataTable
            Dim sql = "select distinct " & Column & " as distinctwert from " & Table & " where " & Column & " is not null and " & Column & " <> ''"
            If Where <> "" Then sql &= " and " & Where
            Return ds.RunQuery(sql & " order by 1")
        End Function

        Public Shared Sub AddTextboxColumnToDG(dg As DataGridView, Name As String, Header As String, DataProperty As String,
                                               Optional Width As Integer = 100, Optional MinWidth As Integer = 5,
                                               Optional AutoSize As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                               Optional [ReadOnly] As Boolean = True, Optional Visible As Boolean = True, Optional Format As String = "")
            Dim col As New DataGridViewTextBoxColumn With {.Name = Name, .HeaderText = Header, .DataPropertyName = DataProperty,
                .MinimumWidth = MinWidth, .Width = Math.Max(Width, MinWidth), .ReadOnly = [ReadOnly], .Visible = Visible}
            If AutoSize = DataGridViewAutoSizeColumnsMode.Fill Then col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            col.DefaultCellStyle.Format = Format
            dg.Columns.Add(col)
        End Sub

        Public Shared Sub AddCheckboxColumnToDG(dg As DataGridView, Name As String, Header As String, DataProperty As String, Width As Integer)
            dg.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = Name, .HeaderText = Header, .DataPropertyName = DataProperty, .Width = Width})
        End Sub

        Public Shared Sub AddImageColumnToDG(dg As DataGridView, Name As String, Image As Image, Width As Integer)
            Dim col As New DataGridViewImageColumn With {.Name = Name, .Image = Image, .Width = Width}
            dg.Columns.Add(col)
            ' Mono paints an unbound image cell as an error image: the column's image is shown instead.
            AddHandler dg.CellFormatting, Sub(s, e) If e.ColumnIndex = col.Index AndAlso e.Value Is Nothing Then e.Value = Image
        End Sub

        ''' <summary>Selects and shows the first grid row whose bound Column holds Value.</summary>
        Public Shared Sub SucheZeileUndMarkiere(dg As DataGridView, Value As Object, Column As String)
            For Each row As DataGridViewRow In dg.Rows
                Dim item = TryCast(row.DataBoundItem, DataRowView)
                If item IsNot Nothing AndAlso item(Column).ToString = Value.ToString Then
                    dg.ClearSelection()
                    row.Selected = True
                    dg.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                    Return
                End If
            Next
        End Sub

        Public Shared Function GetGroupIdsByUserID(ds As ISHDataSource, UserID As Integer) As List(Of String)
            Return ds.RunQuery("select GroupID from T_HOST_USERGROUP where UserID=" & UserID).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList
        End Function
    End Class

    ''' <summary>Collects column values and inserts them as one parameterised row.</summary>
    Public Class InsertUpateManager
        Private ReadOnly m_ds As ISHDataSource
        Private ReadOnly m_Table As String
        Private ReadOnly m_Parameters As New List(Of DbParameter)

        Public Sub New(ds As ISHDataSource, Table As String)
            m_ds = ds
            m_Table = Table
        End Sub

        Public Sub AddDataParameter(Column As String, Value As Object)
            m_Parameters.Add(m_ds.GetNewParameter(Column, Value))
        End Sub

        Public Sub PerformInsert()
            Dim names = m_Parameters.Select(Function(p) p.ParameterName)
            m_ds.ExcecuteNonQuery("insert into " & m_Table & " (" & String.Join(",", names.Select(Function(n) n.TrimStart("@"c))) &
                                  ") values (" & String.Join(",", names) & ")", m_Parameters.ToArray)
        End Sub
    End Class

    Public Class FMKostenLayer
        Public Shared Function GetAlleKostenstellen(ds As ISHDataSource, MitInaktiven As Boolean) As DataTable
            Return ds.RunQuery("select KostenID, Name, Beschreibung, BezLang from T_HOST_KOSTENSTELLE order by KostenID")
        End Function
    End Class

    Public Class FMWebLayer
        Public Shared Function GetRKVViewWebURL(ds As ISHDataSource) As String
            Return If(ds.GetValue("select value from T_HOST_SETTING where keyname='RKVView.Web.URL'"), "").ToString
        End Function
    End Class

    Public Class FMDocumentCategories
        Public Shared Sub CreateCategory(ds As ISHDataSource, CategoryID As String, Name As String, Kurzname As String, PolicyName As String)
            If ds.GetValue("select count(*) from T_HOST_DOC_CATEGORY where categoryid=" & CInt(CategoryID)) = 0 Then
                ds.ExcecuteNonQuery("insert into T_HOST_DOC_CATEGORY (categoryid, name, keyname, secpolicy) values (@id, @name, @kurz, @policy)",
                    {ds.GetNewParameter("id", CInt(CategoryID)), ds.GetNewParameter("name", Name), ds.GetNewParameter("kurz", Kurzname), ds.GetNewParameter("policy", PolicyName)})
            End If
        End Sub
    End Class

    Public Class FMDocumentWords
        Public Shared Sub CreateWord(ds As ISHDataSource, CategoryID As Integer, WID As Integer, Name As String)
            If ds.GetValue("select count(*) from T_HOST_DOC_WORD where categoryid=" & CategoryID & " and wid=" & WID) = 0 Then
                ds.ExcecuteNonQuery("insert into T_HOST_DOC_WORD (categoryid, wid, name) values (@cat, @wid, @name)",
                    {ds.GetNewParameter("cat", CategoryID), ds.GetNewParameter("wid", WID), ds.GetNewParameter("name", Name)})
            End If
        End Sub
    End Class

    ''' <summary>The columns a pick dialog shows.</summary>
    Public Class dtSpalten
        Inherits List(Of DataGridViewColumn)

        Public Sub AddNeueSpalte(Name As String, Header As String, DataProperty As String, Width As Integer, AutoSize As DataGridViewAutoSizeColumnMode)
            Add(New DataGridViewTextBoxColumn With {.Name = Name, .HeaderText = Header, .DataPropertyName = DataProperty, .Width = Width, .AutoSizeMode = AutoSize})
        End Sub
    End Class

    ''' <summary>A dialog that lists rows in a grid and hands back the chosen ones.</summary>
    Public Class FAuswahlBase
        Inherits Form
        Protected ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoGenerateColumns = False, .RowHeadersVisible = False}

        Public Sub New(Title As String, Data As DataTable, Columns As IEnumerable(Of DataGridViewColumn), MultiSelect As Boolean)
            Text = Title
            Size = New Size(500, 400)
            Grid.MultiSelect = MultiSelect
            Grid.Columns.AddRange(Columns.ToArray)
            Grid.DataSource = Data
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Dim cancel As New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            buttons.Controls.AddRange({ok, cancel})
            Controls.Add(Grid)
            Controls.Add(buttons)
            AcceptButton = ok
            CancelButton = cancel
            AddHandler Grid.CellDoubleClick, Sub() DialogResult = DialogResult.OK
        End Sub

        ''' <summary>The rows ticked in the grid, in the order shown.</summary>
        Public ReadOnly Property SelectedRows As List(Of DataRow)
            Get
                Return Grid.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToList
            End Get
        End Property

        ''' <summary>Selects the rows for which Match holds.</summary>
        Public Sub SelectRows(Match As Func(Of DataRow, Boolean))
            AddHandler Shown, Sub()
                                  Grid.ClearSelection()
                                  For Each row As DataGridViewRow In Grid.Rows
                                      If Match(CType(row.DataBoundItem, DataRowView).Row) Then row.Selected = True
                                  Next
                              End Sub
        End Sub
    End Class

    Public Class FAuswahl
        Inherits FAuswahlBase
        Private ReadOnly m_ReturnColumn As String

        Public Sub New(ds As ISHDataSource, Title As String, FormIcon As Icon, Caption As String, Data As DataTable, Columns As dtSpalten, ReturnColumn As String)
            MyBase.New(Title, Data, Columns, False)
            Icon = FormIcon
            m_ReturnColumn = ReturnColumn
        End Sub

        ''' <summary>The return column of the chosen row; "" when the dialog was cancelled.</summary>
        Public ReadOnly Property AuswahlString As String
            Get
                If DialogResult <> DialogResult.OK OrElse SelectedRows.Count = 0 Then Return ""
                Return SelectedRows(0)(m_ReturnColumn).ToString
            End Get
        End Property
    End Class

    ''' <summary>Picks people from T_FMS_Person; PNRs come back each followed by ';'.</summary>
    Public Class FPersauswahl
        Inherits FAuswahlBase

        Public Enum ExternalActions
            None
        End Enum

        Private ReadOnly m_ds As ISHDataSource
        Public Property ShowVirtuellePersonen As Boolean = True

        Public Sub New(ds As ISHDataSource, SelectedPNRs As String, MaxCount As Integer, Actions As ExternalActions)
            MyBase.New("Personenauswahl", Nothing,
                       {New DataGridViewTextBoxColumn With {.HeaderText = "Person", .DataPropertyName = "IDENT", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}}, MaxCount <> 1)
            m_ds = ds
            Dim preselected = (SelectedPNRs & "").Split(";"c)
            SelectRows(Function(r) preselected.Contains(r("PNR").ToString))
        End Sub

        ''' <summary>Lists the employed people (virtual ones only with ShowVirtuellePersonen) and shows the dialog.</summary>
        Public Function ShowSelector(Owner As IWin32Window) As DialogResult
            Grid.DataSource = m_ds.RunQuery("select pnr as PNR, IDENT from T_FMS_Person where DVERNR=1" & If(ShowVirtuellePersonen, "", " and VIRTUELL=0") & " order by IDENT")
            Return ShowDialog(Owner)
        End Function

        Public ReadOnly Property PNRs As String
            Get
                Return String.Concat(SelectedRows.Select(Function(r) r("PNR") & ";"))
            End Get
        End Property

        Public ReadOnly Property Names As String
            Get
                Return String.Join("; ", SelectedRows.Select(Function(r) r("IDENT").ToString))
            End Get
        End Property
    End Class

    ''' <summary>Picks one room of a location (its RKV_ID starts with the location key) from qrr_raum.</summary>
    Public Class FSelectRoom
        Inherits FAuswahlBase

        Public Sub New(ds As ISHDataSource, Standort As String)
            MyBase.New("Raumauswahl", ds.RunQuery("select RKV_ID, tuersnr || case when length(tuersnr)=0 then raumbuchnummer else '' end || " &
                       "case when length(tuersnr || raumbuchnummer)=0 then RKV_ID else '' end as RaumBez from qrr_raum where RKV_ID like '" &
                       Standort.Replace("'", "''") & "%' order by RKV_ID"),
                       {New DataGridViewTextBoxColumn With {.HeaderText = "Raum", .DataPropertyName = "RaumBez", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill},
                        New DataGridViewTextBoxColumn With {.HeaderText = "RKV-ID", .DataPropertyName = "RKV_ID", .Width = 150}}, False)
        End Sub

        Public ReadOnly Property SelectedRoomId As String
            Get
                Return SelectedRows(0)("RKV_ID").ToString
            End Get
        End Property

        Public ReadOnly Property SelectedRoomBez As String
            Get
                Return SelectedRows(0)("RaumBez").ToString
            End Get
        End Property
    End Class

End Namespace
