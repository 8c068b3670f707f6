Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Runs parameterised SQL against the PostgreSQL database of the "CAS" connection string.</summary>
    Public Class DataAccess
        ''' <summary>
        ''' Each call opens a new connection from the "CAS" connection string. The caller owns it
        ''' and must dispose it, and a failure to open throws straight to the caller.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Public Shared Function GetTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            ' Every call opens its own connection and closes it on return. Fill reads all rows
            ' before that, so no state is carried between calls.
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                Dim dt As New DataTable
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

        Public Shared Function GetValue(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As Object
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(sql, con)
                cmd.Parameters.AddRange(parameters)
                ' ExecuteScalar returns the first column of the first row: Nothing when the query
                ' finds no row, DBNull when that value is NULL.
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class
End Namespace
