Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Runs the domain's SQL on the theatre database named by the "Theatre" connection string.
    ''' Values are passed as parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Friend Module DataAccess

        Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
            con.Open()
            Return con
        End Function

        Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal args() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(args(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function GetTable(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
            Using con As NpgsqlConnection = OpenConnection()
                Dim dt As New DataTable
                Using da As New NpgsqlDataAdapter(NewCommand(con, sql, args))
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

    End Module

End Namespace
