Imports System.Data
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Runs SQL on the "Physio" database. Values are passed as @p0, @p1, ... in order;
    ''' Nothing and an unset Date go as NULL.
    ''' </summary>
    Friend NotInheritable Class Db

        Public Shared Function Open() As NpgsqlConnection
            Dim c As New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("Physio").ConnectionString)
            c.Open()
            Return c
        End Function

        ''' <summary>A request or referral number given as text; "" or text that is no number gives 0.</summary>
        Public Shared Function Code(text As String) As Integer
            Return CInt(Val(text))
        End Function

        Private Shared Function Command(c As NpgsqlConnection, sql As String, args() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, c)
            For i = 0 To args.Length - 1
                Dim v = args(i)
                If v Is Nothing OrElse (TypeOf v Is Date AndAlso v = Date.MinValue) Then v = DBNull.Value
                cmd.Parameters.AddWithValue("p" & i, v)
            Next
            Return cmd
        End Function

        ''' <summary>Runs on an open connection (and its transaction); returns the first value or Nothing.</summary>
        Public Shared Function Run(c As NpgsqlConnection, sql As String, ParamArray args() As Object) As Object
            Return Command(c, sql, args).ExecuteScalar()
        End Function

        Public Shared Function Table(sql As String, ParamArray args() As Object) As DataTable
            Dim dt As New DataTable
            Using c = Open()
                Call New NpgsqlDataAdapter(Command(c, sql, args)).Fill(dt)
            End Using
            Return dt
        End Function

        Public Shared Function Scalar(sql As String, ParamArray args() As Object) As Object
            Return Table(sql, args).Rows(0)(0)
        End Function

    End Class

End Namespace
