' Stand-in for the host's data layer (ISH.XMLStructure): the project's data source runs the
' plug-in's T-SQL on SQLite, the active project and the open XML document. Not the host's code.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ISH.XMLStructure

    Public Class ISHDataSource
        Private m_Connection As SqliteConnection
        Private m_Transaction As SqliteTransaction

        Public Sub New(DatabaseFile As String)
            m_Connection = New SqliteConnection("Data Source=" & DatabaseFile & ";BinaryGUID=False")
            m_Connection.Open()
        End Sub

        Public ReadOnly Property Connection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Private Function NewCommand(sql As String, Optional Parameters() As DbParameter = Nothing) As SqliteCommand
            Dim cmd As New SqliteCommand(ToSqlite(sql), m_Connection, m_Transaction)
            If Parameters IsNot Nothing Then cmd.Parameters.AddRange(Parameters)
            Return cmd
        End Function

        Public Function RunQuery(sql As String) As DataTable
            Dim dt As New DataTable
            Using adapter As New SqliteDataAdapter(NewCommand(sql))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        Public Function ExcecuteNonQuery(sql As String, Optional Parameters() As DbParameter = Nothing) As Integer
            Using cmd = NewCommand(sql, Parameters)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs a whole script (several statements) as it is, without rewriting.</summary>
        Public Sub RunScript(script As String)
            Using cmd As New SqliteCommand(script, m_Connection, m_Transaction)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Function GetValue(sql As String) As Object
            Using cmd = NewCommand(sql)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function GetFirstRow(sql As String) As DataRow
            Dim dt = RunQuery(sql)
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        Public Function GetNewParameter(Name As String, Value As Object) As DbParameter
            If Not Name.StartsWith("@") Then Name = "@" & Name
            Return New SqliteParameter(Name, If(Value, DBNull.Value))
        End Function

        Public Sub BeginTransaction()
            m_Transaction = m_Connection.BeginTransaction()
        End Sub

        Public Sub CommitTransaction()
            m_Transaction.Commit()
            m_Transaction = Nothing
        End Sub

        Public Sub RollbackTransaction()
            m_Transaction.Rollback()
            m_Transaction = Nothing
        End Sub

        ''' <summary>
        ''' Rewrites what SQLite reads otherwise than SQL Server, outside string literals: isnull, len,
        ''' left, @@identity, convert to date/datetime (a dd.mm.yyyy literal becomes ISO), string +
        ''' and insert into t (...) (select ...).
        ''' </summary>
        Public Shared Function ToSqlite(sql As String) As String
            sql = Regex.Replace(sql, "convert\(\s*(date|datetime)\s*,\s*('[^']*'|[^,()]+)\s*,\s*\d+\s*\)",
                                Function(m) m.Groups(1).Value.ToLower & "(" & IsoLiteral(m.Groups(2).Value) & ")", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "^(\s*insert\s+into\s+\w+\s*\([^)]*\))\s*\(\s*(select\b.*)\)\s*$", "$1 $2",
                                RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim parts = Regex.Split(sql, "('(?:[^']|'')*'|--[^\n]*)")
            For i = 0 To parts.Length - 1 Step 2
                Dim code = parts(i)
                code = Regex.Replace(code, "\bisnull\(", "ifnull(", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\blen\(", "length(", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "@@identity\b", "last_insert_rowid()", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\bleft\(([^,()]+),\s*(\d+)\)", "substr($1,1,$2)", RegexOptions.IgnoreCase)
                code = Regex.Replace(code, "\+(?!\s*-?\d)", "||")
                parts(i) = code
            Next
            Return String.Concat(parts)
        End Function

        Private Shared Function IsoLiteral(value As String) As String
            Dim m = Regex.Match(value, "^'(\d{1,2})[./](\d{1,2})[./](\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?)?'$")
            If Not m.Success Then Return value
            Dim text = String.Format("{0}-{1:00}-{2:00}", m.Groups(3).Value, CInt(m.Groups(2).Value), CInt(m.Groups(1).Value))
            If m.Groups(4).Success Then
                text &= String.Format(" {0:00}:{1}:{2}", CInt(m.Groups(4).Value), m.Groups(5).Value, If(m.Groups(6).Success, m.Groups(6).Value, "00"))
            End If
            Return "'" & text & "'"
        End Function
    End Class

    Public Class ActiveProjectChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class XMLProject
        Private Shared m_ActiveProject As XMLProject
        Private ReadOnly m_DataSources As New Dictionary(Of String, ISHDataSource)(StringComparer.OrdinalIgnoreCase)

        Public Shared Event ActiveProjectChanged(sender As Object, e As ActiveProjectChangedEventArgs)

        Public Shared Property ActiveProject As XMLProject
            Get
                Return m_ActiveProject
            End Get
            Set(value As XMLProject)
                m_ActiveProject = value
                RaiseEvent ActiveProjectChanged(Nothing, New ActiveProjectChangedEventArgs)
            End Set
        End Property

        Public Sub AddDataSource(Name As String, ds As ISHDataSource)
            m_DataSources(Name) = ds
        End Sub

        Public Function GetDataSource(Name As String) As ISHDataSource
            Dim ds As ISHDataSource = Nothing
            m_DataSources.TryGetValue(Name, ds)
            Return ds
        End Function
    End Class

End Namespace

Namespace ISH.XMLStructure.XMLDocument

    Public Class XMLDoc
        Public Shared Property CurrentXMLDoc As XMLDoc
        Public Property GraphDoc As ISH.ISH2DEngine.ISHDocuments.ISHGDocument
    End Class

End Namespace
