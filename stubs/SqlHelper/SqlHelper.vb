' Stand-in for Microsoft.ApplicationBlocks.Data.SqlHelper (no registry serves it): takes the SQL
' Server connection string the program builds and runs the text on PostgreSQL, which stands in
' for SQL Server here, through Npgsql.
Imports Npgsql

Public NotInheritable Class SqlHelper

    Public Shared Function ExecuteScalar(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String) As Object
        Using connection As NpgsqlConnection = Connect(connectionString)
            Return BuildCommand(connection, commandType, commandText, New SqlParameter() {}).ExecuteScalar()
        End Using
    End Function

    Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As Integer
        Using connection As NpgsqlConnection = Connect(connectionString)
            Return BuildCommand(connection, commandType, commandText, commandParameters).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Opens PostgreSQL with the server, database, uid and pwd of a SQL Server connection string.
    ''' </summary>
    Private Shared Function Connect(ByVal connectionString As String) As NpgsqlConnection
        Dim sql As New SqlConnectionStringBuilder(connectionString)
        Dim pg As New NpgsqlConnectionStringBuilder
        pg.Host = sql.DataSource
        pg.Database = sql.InitialCatalog
        pg.Username = sql.UserID
        pg.Password = sql.Password
        Dim connection As New NpgsqlConnection(pg.ConnectionString)
        connection.Open()
        Return connection
    End Function

    Private Shared Function BuildCommand(ByVal connection As NpgsqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal commandParameters() As SqlParameter) As NpgsqlCommand
        Dim command As New NpgsqlCommand(commandText, connection)
        command.CommandType = commandType
        For Each p As SqlParameter In commandParameters
            command.Parameters.AddWithValue(p.ParameterName, p.Value)
        Next
        Return command
    End Function
End Class
