' Stand-in for the host's controls: grid, tree, advanced grid, the filter box over a grid, the help
' provider and the grid service. Plain Windows Forms controls with the properties the designers set.
Namespace ISH

    Public Class ISH_DataGridView
        Inherits DataGridView
    End Class

    Public Class ISH_TreeView
        Inherits TreeView
    End Class

    ''' <summary>
    ''' A text box that filters the rows of the grid bound to a DataTable: a row stays when any of its
    ''' columns (but ExcludeColumns) holds the typed text; FilterLabel shows the count. A new data
    ''' source of the grid is filtered and counted again.
    ''' </summary>
    Public Class DataGridFilterBox
        Inherits TextBox

        Private WithEvents m_Timer As New Timer
        Public WithEvents Datagrid As DataGridView
        Public Property ExcludeColumns As String() = {}
        Public Property FilterLabel As Label
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilterOr As Boolean

        ''' <summary>A row filter of the plug-in's own, applied together with the typed text.</summary>
        Public Property ManualFilter As String
            Get
                Return m_ManualFilter
            End Get
            Set(value As String)
                m_ManualFilter = value
                ApplyFilter()
            End Set
        End Property
        Private m_ManualFilter As String

        Public Property FilterDelay As Integer
            Get
                Return m_Timer.Interval
            End Get
            Set(value As Integer)
                m_Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property SetFiltertext As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_Timer.Stop()
            m_Timer.Start()
        End Sub

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            ApplyFilter()
        End Sub

        Private Sub Datagrid_DataSourceChanged(sender As Object, e As EventArgs) Handles Datagrid.DataSourceChanged
            ApplyFilter()
        End Sub

        Public Sub ApplyFilter()
            Dim table = TryCast(Datagrid?.DataSource, DataTable)
            If table Is Nothing Then Return
            Dim text = Me.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
            Dim conditions As New List(Of String)
            If text <> "" Then
                For Each col As DataColumn In table.Columns
                    If ExcludeColumns.Contains(col.ColumnName) Then Continue For
                    conditions.Add("Convert([" & col.ColumnName & "], 'System.String') LIKE '*" & text & "*'")
                Next
            End If
            Dim filter = String.Join(" OR ", conditions)
            If Not String.IsNullOrEmpty(ManualFilter) Then filter = If(filter = "", ManualFilter, "(" & filter & ") AND (" & ManualFilter & ")")
            table.DefaultView.RowFilter = filter
            If FilterLabel IsNot Nothing Then FilterLabel.Text = "Anzahl: " & table.DefaultView.Count
        End Sub
    End Class

End Namespace

Namespace ISH.ADGV

    Public Enum ADGVColumnHeaderCellBehavior
        [Default]
        SortingFiltering
        Sorting
        Filtering
        Disabled
    End Enum

    Public Enum ADGVFilterMenuDateTimeGrouping
        Year
        Month
        Day
        Hour
        Minute
        Second
    End Enum

    Public Class AdvancedDataGridView
        Inherits DataGridView
        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping
        Public Property SortDescription As Dictionary(Of String, String)
    End Class

End Namespace

Namespace ISH.BLL

    Public Class ISHHelpProvider
        Inherits HelpProvider

        Public Sub InitializeHelpNamespaceFromType(t As Type)
            HelpNamespace = t.FullName
        End Sub
    End Class

End Namespace

Namespace ISH.RKVView.CommonUIControls.Tools

    Public Class DataGridViewServiceProvider
        ''' <summary>The host's grid services (layouts, export) are not rebuilt: nothing to register.</summary>
        Public Shared Sub Register(Grid As DataGridView)
        End Sub

        Public Shared Sub Fill(Grid As DataGridView, Data As DataTable)
            Grid.DataSource = Nothing
            Grid.DataSource = Data
        End Sub
    End Class

End Namespace
