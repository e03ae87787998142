Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Opens the store database named by the "Pharmacy" connection string of web.config.</summary>
    Friend Module DataAccess

        ''' <summary>
        ''' The connection is returned already open, and the caller owns it and must dispose it, as
        ''' GetTable does through its Using block.
        ''' </summary>
        Friend Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Pharmacy").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>Runs a query with its values as parameters (name, value pairs) and returns its rows.</summary>
        Friend Function GetTable(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
            Using connection As NpgsqlConnection = OpenConnection()
                Using command As NpgsqlCommand = CreateCommand(connection, Nothing, sql, parameters)
                    Dim table As New DataTable
                    ' Fill runs on a connection that is already open, and the Using blocks close
                    ' it once the table is filled.
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                    Return table
                End Using
            End Using
        End Function

        Friend Function CreateCommand(ByVal connection As NpgsqlConnection, ByVal transaction As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray parameters() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection, transaction)
            ' Parameters come in name and value pairs, so ("@id", 5, "@name", Nothing) gives two
            ' parameters. An odd count throws IndexOutOfRangeException on the last name.
            For i As Integer = 0 To parameters.Length - 1 Step 2
                ' Nothing becomes DBNull.Value, so a missing value binds as SQL NULL.
                command.Parameters.AddWithValue(CStr(parameters(i)), If(parameters(i + 1), DBNull.Value))
            Next
            Return command
        End Function

    End Module

End Namespace
