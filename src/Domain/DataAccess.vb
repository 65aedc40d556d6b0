Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The database that the connection string CAS names: opens connections and fills tables
    ''' from parameterised SQL.
    ''' </summary>
    Friend Module DataAccess

        Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Function GetDataTable(ByVal strSql As String, ByVal ParamArray arrParams() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = OpenConnection(), cmd As New NpgsqlCommand(strSql, con), da As New NpgsqlDataAdapter(cmd)
                cmd.Parameters.AddRange(arrParams)
                da.Fill(dt)
            End Using
            Return dt
        End Function
    End Module
End Namespace
