' Stand-in for the maker's data library, which can't be had: it runs the SQL it is given on MariaDB
' through MySqlConnector, with the connection strings of Web.config.
Imports System.Text.RegularExpressions

Namespace Pelravia

    Public Class AdDataAccessComponent

        ''' <summary>Runs the batch on the connection that ConfigManager names.</summary>
        Public Shared Function [Select](ByVal sql As String) As DataSet
            Return [Select](sql, Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        End Function

        ''' <summary>Runs the batch on the named connection; the DataSet holds one table per result set.</summary>
        Public Shared Function [Select](ByVal sql As String, ByVal connectionStringName As String) As DataSet
            ' A batch may hold SELECTs with no separator between them, as SQL Server takes it: each SELECT
            ' that does not open the batch, a subquery or a UNION gets the ';' that MariaDB needs.
            Dim batch As String = Regex.Replace(sql, "(?<!(^|\(|\bUNION|\bALL)\s*)\bSELECT\b", ";SELECT", RegexOptions.IgnoreCase)
            Dim result As New DataSet
            Using adapter As New MySqlDataAdapter(batch, ConfigurationManager.ConnectionStrings(connectionStringName).ConnectionString)
                adapter.Fill(result)
            End Using
            Return result
        End Function

        ''' <summary>Runs one statement with its parameters on the connection that the options name, or on
        ''' ConfigManager's when they name none; returns the number of rows it changed.</summary>
        Public Shared Function ExecuteNonQuery(ByVal sql As String, ByVal parameters As IDictionary(Of String, Object), ByVal options As AdDataAccessOptions) As Integer
            Dim name As String = If(options.ConnectionInfo?.ConnectionStringName, Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings(name).ConnectionString), command As New MySqlCommand(sql, connection)
                For Each parameter As KeyValuePair(Of String, Object) In parameters
                    command.Parameters.AddWithValue(parameter.Key, parameter.Value)
                Next
                connection.Open()
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class AdDataAccessOptions
        Public Property ConnectionInfo As AdConnectionInfo
    End Class

    Public Class AdConnectionInfo
        Public ReadOnly Property ConnectionStringName As String

        Public Sub New(ByVal connectionStringName As String)
            Me.ConnectionStringName = connectionStringName
        End Sub
    End Class

End Namespace

Namespace Pelravia.Practices.EnterpriseLibrary.Data

    Public Class ConfigManager
        ''' <summary>The connection that Select uses when none is named.</summary>
        Public Shared Property ConnectionStringName As String
    End Class

End Namespace
