Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Runs queries against the site's PostgreSQL database, named "Cssd" in Web.config.</summary>
    Friend Module Database
        ''' <summary>Fills a table from sql, where values are passed as the parameters @p0, @p1 and so on.</summary>
        Friend Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Cssd").ConnectionString)
                Using command As New NpgsqlCommand(sql, connection)
                    For i As Integer = 0 To values.Length - 1
                        command.Parameters.AddWithValue("p" & i, values(i))
                    Next
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                End Using
            End Using
            Return table
        End Function
    End Module
End Namespace
