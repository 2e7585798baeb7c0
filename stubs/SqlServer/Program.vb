' Stand-in for Microsoft SQL Server, which can't be had on these machines.
' It listens on 127.0.0.1 and speaks the part of TDS 7.4 that RAAS's System.Data.SqlClient uses;
' every statement goes to MariaDB through MySqlConnector (see TSql.vb for the spellings it maps).
'   SqlServer.exe PORT MARIADB-CONNECTION-STRING        serve
'   SqlServer.exe --load SCRIPT.sql MARIADB-CONNECTION-STRING   run a T-SQL script, batch by batch (GO)
Module Program

    Function Main(ByVal args() As String) As Integer
        If args(0) = "--load" Then Return LoadScript(args(1), args(2))

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim s As New Session(listener.AcceptTcpClient(), args(1))
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    Function LoadScript(ByVal file As String, ByVal cs As String) As Integer
        Using db As MySqlConnection = TSql.Connect(cs)
            For Each batch As String In Regex.Split(System.IO.File.ReadAllText(file), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                For Each stmt As String In TSql.Statements(batch)
                    Try
                        Call New MySqlCommand(stmt, db).ExecuteNonQuery()
                    Catch ex As MySqlException
                        Console.Error.WriteLine(ex.Message & vbLf & stmt)
                        Return 1
                    End Try
                Next
            Next
        End Using
        Return 0
    End Function

End Module
