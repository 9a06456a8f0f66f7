' Stand-in for SQL Server, which these machines lack. It speaks the part of TDS that
' System.Data.SqlClient uses for PostaciZBajekTableAdapter (PRELOGIN without TLS, any login,
' SQL batches and sp_executesql RPCs with NVARCHAR and INT parameters) and runs every statement
' in SQLite, the data attached as "dbo". Rows, counts and SQLite's errors go back as TDS tokens.
Public Class SqlServerStandIn
    ''' <summary>
    ''' All data lives in an in-memory SQLite database held on this one connection, so, unlike SQL
    ''' Server, nothing outlasts the process and each instance starts with only what the schema file
    ''' creates.
    ''' </summary>
    Private ReadOnly _database As New SqliteConnection("Data Source=:memory:")
    Private ReadOnly _listener As TcpListener
    
    Public Sub New(ByVal schemaFile As String, ByVal port As Integer)
        _database.Open
        Using attach As New SqliteCommand("ATTACH DATABASE ':memory:' AS dbo", _database)
            attach.ExecuteNonQuery
        End Using
        For Each statement As String In SplitStatements(File.ReadAllText(schemaFile))
            Using create As New SqliteCommand(statement, _database)
                create.ExecuteNonQuery
            End Using
        Next
        _listener = New TcpListener(IPAddress.Loopback, port)
        _listener.Start
        Dim acceptThread As New Thread(AddressOf AcceptClients) With {.IsBackground = true}
        acceptThread.Start
    End Sub
    
    Private Sub AcceptClients()
        Do
            Dim client As TcpClient = _listener.AcceptTcpClient
            Dim clientThread As New Thread(Sub() Serve(client)) With {.IsBackground = true}
            clientThread.Start
        Loop
    End Sub
    
    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream
            Try
                Do
                    Dim type As Byte
                    Dim message As Byte() = ReadMessage(stream, type)
                    Dim answer As New MemoryStream()
                    Dim writer As New BinaryWriter(answer)
                    Select Case type
                        Case &H12
                            writer.Write(New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF, 16, 0, 0, 0, 0, 0, 2, 0, 0})
                        Case &H10
                            WriteLoginAnswer(writer, message)
                        Case &H1
                            Dim headers As Integer = BitConverter.ToInt32(message, 0)
                            Run(writer, Encoding.Unicode.GetString(message, headers, message.Length - headers), New List(Of SqliteParameter)(), &HFD)
                            WriteDone(writer, &HFD, 0, 0, 0)
                        Case &H3
                            RunRpc(writer, message)
                    End Select
                    SendMessage(stream, answer.ToArray)
                Loop
            Catch ex As EndOfStreamException
            Catch ex As IOException
            End Try
        End Using
    End Sub
    
    Private Shared Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            stream.ReadExactly(header)
            type = header(0)
            Dim body((header(2) * 256 + header(3)) - 9) As Byte
            stream.ReadExactly(body)
            message.Write(body)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray
    End Function
    
    Private Shared Sub SendMessage(ByVal stream As Stream, ByVal payload As Byte())
        Dim offset As Integer = 0
        Dim packet As Integer = 1
        Dim last As Boolean
        Do
            Dim size As Integer = Math.Min(4088, payload.Length - offset)
            last = (offset + size = payload.Length)
            stream.Write(New Byte() {4, If(last, 1, 0), (size + 8) >> 8, (size + 8) And 255, 0, 0, packet And 255, 0})
            stream.Write(payload, offset, size)
            offset = offset + size
            packet = packet + 1
        Loop Until last
    End Sub
    
    Private Shared Function BVarChar(ByVal text As String) As Byte()
        Dim bytes As Byte() = Encoding.Unicode.GetBytes(text)
        Return New Byte() {CByte(text.Length)}.Concat(bytes).ToArray
    End Function
    
    Private Shared Sub WriteEnvChange(ByVal writer As BinaryWriter, ByVal type As Byte, ByVal newValue As Byte(), ByVal oldValue As Byte())
        writer.Write(CByte(&HE3))
        writer.Write(CUShort(1 + newValue.Length + oldValue.Length))
        writer.Write(type)
        writer.Write(newValue)
        writer.Write(oldValue)
    End Sub
    
    ''' <summary>
    ''' The credentials in the login are never checked and every login succeeds, unlike SQL Server,
    ''' which refuses an unknown user or a wrong password; only the database name is read from the
    ''' message.
    ''' </summary>
    Private Shared Sub WriteLoginAnswer(ByVal writer As BinaryWriter, ByVal login As Byte())
        Dim database As String = Encoding.Unicode.GetString(login, BitConverter.ToUInt16(login, 68), 2 * BitConverter.ToUInt16(login, 70))
        WriteEnvChange(writer, 1, BVarChar(database), BVarChar(""))
        WriteEnvChange(writer, 7, New Byte() {5, 9, 4, &HD0, 0, &H34}, New Byte() {0})
        WriteEnvChange(writer, 4, BVarChar("4096"), BVarChar("4096"))
        Dim program As Byte() = BVarChar("SqlServerStandIn")
        writer.Write(CByte(&HAD))
        writer.Write(CUShort(9 + program.Length))
        writer.Write(New Byte() {1, &H74, 0, 0, 4})
        writer.Write(program)
        writer.Write(New Byte() {16, 0, 0, 0})
        WriteDone(writer, &HFD, 0, 0, 0)
    End Sub
    
    Private Shared Sub WriteDone(ByVal writer As BinaryWriter, ByVal token As Byte, ByVal status As UShort, ByVal curCmd As UShort, ByVal count As Long)
        writer.Write(token)
        writer.Write(status)
        writer.Write(curCmd)
        writer.Write(count)
    End Sub
    
    ' sp_executesql: the statement, its declarations, then one parameter a value.
    Private Sub RunRpc(ByVal writer As BinaryWriter, ByVal message As Byte())
        Dim position As Integer = BitConverter.ToInt32(message, 0) + 6
        Dim values As New List(Of SqliteParameter)()
        Do While position < message.Length
            Dim name As String = Encoding.Unicode.GetString(message, position + 1, 2 * message(position))
            position = position + 2 + 2 * message(position)
            Dim type As Byte = message(position)
            Dim value As Object = DBNull.Value
            If type = &H26 Then
                ' INTN: maximum length, length (0 = NULL), Int32
                Dim length As Byte = message(position + 2)
                If length = 4 Then value = BitConverter.ToInt32(message, position + 3)
                position = position + 3 + length
            ElseIf BitConverter.ToUInt16(message, position + 1) <> &HFFFF Then
                ' NVARCHAR: maximum length, collation, length in bytes (0xFFFF = NULL), UTF-16LE
                Dim length As UShort = BitConverter.ToUInt16(message, position + 8)
                If length <> &HFFFF Then value = Encoding.Unicode.GetString(message, position + 10, length) Else length = 0
                position = position + 10 + length
            Else
                ' NVARCHAR(MAX): total length (-1 = NULL), then chunks ending with a zero length
                position = position + 16
                Dim text As New MemoryStream()
                If BitConverter.ToInt64(message, position - 8) <> -1 Then
                    Dim chunk As Integer = BitConverter.ToInt32(message, position)
                    Do While chunk > 0
                        text.Write(message, position + 4, chunk)
                        position = position + 4 + chunk
                        chunk = BitConverter.ToInt32(message, position)
                    Loop
                    value = Encoding.Unicode.GetString(text.ToArray)
                    position = position + 4
                End If
            End If
            values.Add(New SqliteParameter(name, value))
        Loop
        Run(writer, CStr(values(0).Value), values.Skip(2).ToList, &HFF)
        writer.Write(CByte(&H79))
        writer.Write(0)
        WriteDone(writer, &HFE, 0, 0, 0)
    End Sub
    
    ' Runs the statements one at a time; each answers with its rows or its count, the first
    ' that fails with SQLite's error, and ends the list.
    Private Sub Run(ByVal writer As BinaryWriter, ByVal sql As String, ByVal parameters As List(Of SqliteParameter), ByVal doneToken As Byte)
        ' Every client shares this one connection and its batches run one at a time, so there is
        ' no per-connection session or transaction isolation such as SQL Server gives each
        ' connection.
        SyncLock _database
            For Each statement As String In SplitStatements(sql)
                Try
                    Using command As New SqliteCommand(statement, _database)
                        For Each parameter As SqliteParameter In parameters
                            command.Parameters.AddWithValue(parameter.ParameterName, parameter.Value)
                        Next
                        Using reader As SqliteDataReader = command.ExecuteReader
                            If reader.FieldCount > 0 Then
                                WriteRows(writer, reader, doneToken)
                            Else
                                ' Only statements whose first word is INSERT, DELETE or UPDATE
                                ' report a row count here; SQL Server also reports counts for
                                ' other statements such as MERGE.
                                Select Case statement.Split()(0).ToUpperInvariant
                                    Case "INSERT"
                                        WriteDone(writer, doneToken, &H11, &HC3, reader.RecordsAffected)
                                    Case "DELETE"
                                        WriteDone(writer, doneToken, &H11, &HC4, reader.RecordsAffected)
                                    Case "UPDATE"
                                        WriteDone(writer, doneToken, &H11, &HC5, reader.RecordsAffected)
                                    Case Else
                                        WriteDone(writer, doneToken, &H1, 0, 0)
                                End Select
                            End If
                        End Using
                    End Using
                Catch ex As Exception
                    ' The error number is SQLite's error code, or 0 for any other exception, not a
                    ' SQL Server error number, so `SqlException.Number` on the client differs from
                    ' what SQL Server would send.
                    Dim number As Integer = If(TryCast(ex, SqliteException)?.SqliteErrorCode, 0)
                    Dim server As Byte() = BVarChar(Environment.MachineName)
                    writer.Write(CByte(&HAA))
                    writer.Write(CUShort(13 + 2 * ex.Message.Length + server.Length))
                    writer.Write(number)
                    writer.Write(New Byte() {1, 16})
                    writer.Write(CUShort(ex.Message.Length))
                    writer.Write(Encoding.Unicode.GetBytes(ex.Message))
                    writer.Write(server)
                    writer.Write(New Byte() {0, 1, 0, 0, 0})
                    WriteDone(writer, doneToken, &H3, 0, 0)
                    ' The batch stops at the first failing statement, whereas SQL Server by
                    ' default goes on to the next statement after a statement-level error such as
                    ' a duplicate key.
                    Exit For
                End Try
            Next
        End SyncLock
    End Sub
    
    Private Shared Sub WriteRows(ByVal writer As BinaryWriter, ByVal reader As SqliteDataReader, ByVal doneToken As Byte)
        Dim integers(reader.FieldCount - 1) As Boolean
        writer.Write(CByte(&H81))
        writer.Write(CUShort(reader.FieldCount))
        For i As Integer = 0 To reader.FieldCount - 1
            integers(i) = reader.GetDataTypeName(i).ToUpperInvariant.Contains("INT")
            writer.Write(0)
            writer.Write(CUShort(1))
            If integers(i) Then
                writer.Write(New Byte() {&H26, 4})
            Else
                writer.Write(New Byte() {&HE7, &H40, &H1F, 9, 4, &HD0, 0, &H34})
            End If
            writer.Write(BVarChar(reader.GetName(i)))
        Next
        Dim count As Long = 0
        Do While reader.Read
            writer.Write(CByte(&HD1))
            For i As Integer = 0 To reader.FieldCount - 1
                If reader.IsDBNull(i) Then
                    writer.Write(If(integers(i), New Byte() {0}, New Byte() {&HFF, &HFF}))
                ElseIf integers(i) Then
                    writer.Write(CByte(4))
                    writer.Write(reader.GetInt32(i))
                Else
                    Dim text As Byte() = Encoding.Unicode.GetBytes(reader.GetString(i))
                    writer.Write(CUShort(text.Length))
                    writer.Write(text)
                End If
            Next
            count = count + 1
        Loop
        WriteDone(writer, doneToken, &H11, &HC1, count)
    End Sub
    
    ' Splits a statement list at each ';' outside quotes.
    Private Shared Function SplitStatements(ByVal sql As String) As List(Of String)
        Dim statements As New List(Of String)()
        Dim start As Integer = 0
        Dim quoted As Boolean = false
        For i As Integer = 0 To sql.Length
            If i = sql.Length OrElse (sql(i) = ";"c AndAlso Not quoted) Then
                Dim statement As String = sql.Substring(start, i - start).Trim
                If statement <> "" Then statements.Add(statement)
                start = i + 1
            ElseIf sql(i) = "'"c Then
                quoted = Not quoted
            End If
        Next
        Return statements
    End Function
End Class
