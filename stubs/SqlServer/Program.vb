' Stand-in for SQL Server, which these machines lack: starts SqlServerStandIn with the schema file
' of its first argument, on localhost and the port of its second (1433 when there is none).
Module Program
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 1433)
        Dim server As New SqlServerStandIn(args(0), port)
        Console.WriteLine("SQL Server stand-in listening on localhost:" & port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
