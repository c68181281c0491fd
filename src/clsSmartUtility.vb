''' <summary>
''' Settings of the site, read from web.config, and the ODBC calls that the data layer shares.
''' </summary>
Public Class clsSmartUtility

    Public Shared Function GetConnectionString() As String
        Return ConfigurationManager.ConnectionStrings("RoleRights").ConnectionString
    End Function

    Public Shared Function GetAdminTheme() As String
        Return ConfigurationManager.AppSettings("AdminTheme")
    End Function

    ''' <summary>
    ''' Fills dt with the rows of sql, on a connection of its own. The values are bound in order to
    ''' the ? markers.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal dt As DataTable, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using connection As New OdbcConnection(GetConnectionString())
            Using adapter As New OdbcDataAdapter(CreateCommand(connection, Nothing, sql, values))
                adapter.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Friend Shared Function CreateCommand(ByVal connection As OdbcConnection, ByVal transaction As OdbcTransaction, ByVal sql As String, ByVal values() As Object) As OdbcCommand
        Dim command As New OdbcCommand(sql, connection, transaction)
        For Each value As Object In values
            command.Parameters.AddWithValue("?", value)
        Next
        Return command
    End Function

End Class
