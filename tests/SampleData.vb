Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql
Imports NUnit.Framework

''' <summary>Each test starts from the sample data of db/schema.sql, which puts the sample POs back in their first state.</summary>
Public MustInherit Class SampleDataTest

    <SetUp>
    Public Sub ReloadSampleData()
        Query(File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "schema.sql")))
    End Sub

    ''' <summary>Runs SQL with parameters given as name/value pairs and returns the first column of its first row.</summary>
    Protected Shared Function Query(ByVal sql As String, ByVal ParamArray args() As Object) As Object
        Using con As NpgsqlConnection = DataAccess.OpenConnection(), cmd As NpgsqlCommand = DataAccess.NewCommand(con, sql, args)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A PO's levels done and rejected flag, as "1/N".</summary>
    Protected Shared Function POState(ByVal pocSlNo As Integer) As String
        Return CStr(Query("SELECT TOTAPPCOMPLETED || '/' || REJECTED FROM PO_HEADER WHERE POC_SLNO = @slno", "slno", pocSlNo))
    End Function
End Class
