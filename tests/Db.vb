Imports System.Configuration
Imports Npgsql

''' <summary>Direct SQL on the test database, for arranging rows and checking what the code stored.</summary>
Public Module Db
    Public Function Scalar(ByVal sql As String, ByVal ParamArray params() As Object) As Object
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                For i = 0 To params.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, params(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
