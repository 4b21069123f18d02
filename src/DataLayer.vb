Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Returns one fixed inline style element as raw HTML, the same string on every call.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">body { font-family: Arial, sans-serif; font-size: 13px; }</style>"
        End Function

    End Class

    Public Class PasswordList

        ''' <summary>
        ''' Looks the name up by ID alone, with no user check, and returns Nothing when no row
        ''' matches, so callers must handle a missing list.
        ''' </summary>
        Public Shared Function ReturnPasswordListNameWithoutPermissionCheck(ByVal PasswordListID As Integer) As String
            Dim dt As DataTable = Database.Query("SELECT PasswordList FROM PasswordLists WHERE PasswordListID = @p0", PasswordListID)
            If dt.Rows.Count = 0 Then Return Nothing
            Return CStr(dt.Rows(0)(0))
        End Function

        ''' <summary>
        ''' The ID arrives as a string and CInt converts it, throwing on non-numeric text. The LEFT
        ''' JOIN keeps a list that has no passwords, so TotalPasswords is 0 for it, while an unknown
        ''' ID gives an empty table.
        ''' </summary>
        Public Shared Function QueryBasicPasswordListInfo(ByVal PasswordListID As String) As DataTable
            Return Database.Query("SELECT l.PasswordList AS ""PasswordList"", l.TreePath AS ""TreePath"", COUNT(p.PasswordID) AS ""TotalPasswords"" " &
                "FROM PasswordLists l LEFT JOIN Passwords p ON p.PasswordListID = l.PasswordListID " &
                "WHERE l.PasswordListID = @p0 GROUP BY l.PasswordListID", CInt(PasswordListID))
        End Function

    End Class

    Public Class FeaturePermission

        ''' <summary>
        ''' True when at least one FeaturesAccess row pairs this feature with this user.
        ''' </summary>
        Public Shared Function QueryFeaturesAccess(ByVal Feature As String, ByVal UserID As String) As Boolean
            Return Database.Query("SELECT 1 FROM FeaturesAccess WHERE Feature = @p0 AND UserID = @p1", Feature, UserID).Rows.Count <> 0
        End Function

    End Class

    Friend Module Database

        Function Query(ByVal sql As String, ParamArray values() As Object) As DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Security").ConnectionString),
                  adapter As New NpgsqlDataAdapter(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    adapter.SelectCommand.Parameters.AddWithValue("p" & i, values(i))
                Next
                Dim dt As New DataTable
                adapter.Fill(dt)
                Return dt
            End Using
        End Function

    End Module

End Namespace
