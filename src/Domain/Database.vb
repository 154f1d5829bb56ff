Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Opens connections to the laundry database named in web.config and fills tables from queries.
    ''' </summary>
    Friend Module Database

        Friend Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Laundry").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Runs the query with its parameters given as name, value, name, value...
        ''' </summary>
        Friend Function FillTable(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = OpenConnection(), adapter As New NpgsqlDataAdapter(CreateCommand(connection, Nothing, sql, parameters))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Friend Function CreateCommand(ByVal connection As NpgsqlConnection, ByVal transaction As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray parameters() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection, transaction)
            For i As Integer = 0 To parameters.Length - 1 Step 2
                command.Parameters.AddWithValue(CStr(parameters(i)), If(parameters(i + 1), DBNull.Value))
            Next
            Return command
        End Function

    End Module

End Namespace
