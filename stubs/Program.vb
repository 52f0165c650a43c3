' Starts the stand-ins of this folder in one process: the SQL Server stand-in (SqlServer.vb) on
' 127.0.0.1:1433 and the lead web service stand-in (LeadService.vb) on localhost:8080. Both keep
' their data in MariaDB, reached through its local socket.
Imports System.Text
Imports System.Threading
Imports MySqlConnector

Module Program
    Function OpenMariaDb(ByVal database As String) As MySqlConnection
        Dim connection As New MySqlConnection("Server=/run/mysqld/mysqld.sock;Protocol=Unix;User ID=leadassembler;Password=leadassembler;Database=" & database)
        connection.Open()
        ' MSSQL reads SQL Server's [bracketed] names; strict mode refuses a value too long for its
        ' column or parameter, as SQL Server does, rather than cutting it.
        Using command As New MySqlCommand("SET sql_mode = 'MSSQL,STRICT_TRANS_TABLES'", connection)
            command.ExecuteNonQuery()
        End Using
        Return connection
    End Function

    Sub Main()
        ' SqlClient sends varchar values in the code page of the collation the stand-in announces (1252).
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim sqlServer As New Thread(Sub() Global.Stubs.SqlServer.Listen(1433))
        sqlServer.Start()
        LeadService.Listen("http://localhost:8080/webservices/")
    End Sub
End Module
