Imports System.Configuration
Imports System.Data
Imports Npgsql
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>SQL on the test database named by the "Physio" connection string of App.config.</summary>
Public Module TestDb

    ''' <summary>Runs text with args as @p0, @p1, ... and returns the rows it gives.</summary>
    Public Function Sql(text As String, ParamArray args() As Object) As DataTable
        Using c As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Physio").ConnectionString)
            Dim cmd As New NpgsqlCommand(text, c)
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(args(i), DBNull.Value))
            Next
            Dim dt As New DataTable
            Call New NpgsqlDataAdapter(cmd).Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>Inserts one row from the properties of values, e.g. New With {.do_code = "D1"}, and returns it.</summary>
    Public Function Insert(table As String, values As Object) As DataRow
        Dim props = values.GetType().GetProperties()
        Return Sql("INSERT INTO " & table & " (" & String.Join(", ", props.Select(Function(p) p.Name)) & ") VALUES (" &
            String.Join(", ", props.Select(Function(p, i) "@p" & i)) & ") RETURNING *", props.Select(Function(p) p.GetValue(values)).ToArray()).Rows(0)
    End Function

    ''' <summary>A new unique key (11 characters) for the rows of one test.</summary>
    Public Function Key(Optional prefix As String = "K") As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

End Module
