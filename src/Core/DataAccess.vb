Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Runs parameterised SQL on the database named by the "CAS" connection string.</summary>
    Friend Class DataAccess

        ''' <summary>
        ''' Each call opens a new connection, and the caller owns it and must dispose of it.
        ''' GetDataTable and the business classes do this with Using.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Binds each parameter by name onto a command on the caller's connection. The command
        ''' joins the connection's current transaction, if there is one, as SaveSurgeryRequest
        ''' relies on.
        ''' </summary>
        Public Shared Function CreateCommand(ByVal con As NpgsqlConnection, ByVal sSql As String, ByVal ParamArray params() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sSql, con)
            ' params alternate name and value, so Step 2 walks the pairs. For example, ("ipNo",
            ' "IP5001", "ptNo", "") binds @ipNo and @ptNo. The count is expected to be even.
            For i = 0 To params.Length - 1 Step 2
                ' A Nothing value is sent as DBNull.Value, so SQL sees NULL.
                cmd.Parameters.AddWithValue(CStr(params(i)), If(params(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>params: name, value, name, value, ...</summary>
        Public Shared Function GetDataTable(ByVal sSql As String, ByVal ParamArray params() As Object) As DataTable
            Dim dt As New DataTable
            ' Load copies the rows into dt, so the table stays usable after Using closes the
            ' reader, the command and the connection.
            Using con = OpenConnection(), cmd = CreateCommand(con, sSql, params), rdr = cmd.ExecuteReader()
                dt.Load(rdr)
            End Using
            Return dt
        End Function

    End Class

End Namespace
