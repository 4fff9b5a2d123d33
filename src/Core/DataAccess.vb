Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ' Runs one statement on its own connection; values are passed as @p0, @p1, ...
    Friend Module DataAccess

        Friend Function RunQuery(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' Each call opens a new connection from the KioskDb connection string. Fill opens the
            ' connection and closes it again, so no connection outlives the call.
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("KioskDb").ConnectionString)
                Using adapter As New NpgsqlDataAdapter(sql, connection)
                    For i As Integer = 0 To values.Length - 1
                        ' values(i) binds to @p{i}, so @p0 takes the first argument.
                        adapter.SelectCommand.Parameters.AddWithValue("p" & i, values(i))
                    Next
                    ' INSERT statements also run through Fill and return an empty table.
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function

    End Module

End Namespace
