' Stand-in for the host's rights and people (LROOESecure): the current user and the policies,
' read from the stand-in tables T_HOST_USER and T_HOST_SECPOLICY. Sign-in is not rebuilt: the user comes from a setting.
Imports ISH.XMLStructure

Namespace LROOESecure

    Public Class LROOEUser
        Public Property ID As Integer
        Public Property Name As String
    End Class

    Public Class LROOESecurityPolicy
        Public Property AllowRead As Boolean
        Public Property AllowWrite As Boolean
        Public Property GroupLevel As Integer
    End Class

    Public Class LROOESecurityProvider
        Public Shared Property CurrentUser As LROOEUser
        Public Shared Property DataSource As ISHDataSource

        ''' <summary>Signs the user in by ID, reading the name from T_HOST_USER.</summary>
        Public Shared Sub SignIn(ds As ISHDataSource, UserID As Integer)
            DataSource = ds
            CurrentUser = New LROOEUser With {.ID = UserID, .Name = CStr(ds.GetValue("select Name from T_HOST_USER where ID=" & UserID))}
        End Sub

        Public Shared Function GetInheritedSecPolicy(PolicyName As String) As LROOESecurityPolicy
            Return GetInheritedSecPolicyProjectDependend(PolicyName, "")
        End Function

        ''' <summary>
        ''' The stored policy of the current user whose object-id prefix is the longest that starts
        ''' the given id; the user's plain policy (no prefix) when none fits; no rights without any.
        ''' </summary>
        Public Shared Function GetInheritedSecPolicyProjectDependend(PolicyName As String, ObjectID As String) As LROOESecurityPolicy
            Dim sql = "select AllowRead, AllowWrite, GroupLevel from T_HOST_SECPOLICY" &
                      " where UserID=@user and PolicyName=@policy and @object like ifnull(ObjectID,'') || '%'" &
                      " order by length(ifnull(ObjectID,'')) desc limit 1"
            Dim dt As New DataTable
            Using cmd = DataSource.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Parameters.Add(DataSource.GetNewParameter("user", CurrentUser.ID))
                cmd.Parameters.Add(DataSource.GetNewParameter("policy", PolicyName))
                cmd.Parameters.Add(DataSource.GetNewParameter("object", ObjectID))
                dt.Load(cmd.ExecuteReader())
            End Using
            If dt.Rows.Count = 0 Then Return New LROOESecurityPolicy With {.GroupLevel = Integer.MaxValue}
            Dim r = dt.Rows(0)
            Return New LROOESecurityPolicy With {.AllowRead = CBool(r("AllowRead")), .AllowWrite = CBool(r("AllowWrite")), .GroupLevel = CInt(r("GroupLevel"))}
        End Function
    End Class

End Namespace
