Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Runs SQL against the pharmacy-store database of the connection string "PharmacyStore".</summary>
    Friend NotInheritable Class DataAccess

        ''' <summary>
        ''' Each call opens a new connection that the caller owns and must dispose, as GetTable and
        ''' UpdatePOApprDispMultiLevel do with Using. The PharmacyStore connection string must be
        ''' configured.
        ''' </summary>
        Friend Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <param name="args">Parameter names and values, in pairs: "name", value, ...</param>
        Friend Shared Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray args() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            ' args is read as name, value pairs, so the loop steps by two and args must hold an
            ' even count. A Nothing value is sent as DBNull.Value, which is SQL NULL.
            For i As Integer = 0 To args.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(args(i)), If(args(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Shared Function GetTable(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
            Dim dt As New DataTable
            ' Using disposes the command and the connection even when Fill throws, so the returned
            ' table holds detached rows. No match gives the columns with no rows.
            Using con As NpgsqlConnection = OpenConnection(), cmd As NpgsqlCommand = NewCommand(con, sql, args)
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
