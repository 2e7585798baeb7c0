' Part of the SQL Server stand-in: one client connection, spoken to in TDS 7.4 (PRELOGIN without
' encryption, LOGIN7, SQL batches, RPC sp_executesql), with its own MariaDB session behind it.
Class Session

    Private Const MaxPacket As Integer = 4096
    Private Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly ConnectionString As String
    Private Db As MySqlConnection

    Sub New(ByVal client As TcpClient, ByVal cs As String)
        Me.Client = client
        Net = client.GetStream()
        ConnectionString = cs
    End Sub

    Sub Run()
        Try
            Dim type As Byte
            Dim msg() As Byte = ReadMessage(type)
            Do While msg IsNot Nothing
                Select Case type
                    ' The client's PRELOGIN options are not read, so the reply is always the same,
                    ' unlike SQL Server, which answers from what the client offers.
                    Case &H12 : Send(PreLoginReply())
                    Case &H10 : Send(LoginReply())
                    Case &H1
                        Dim start As Integer = BitConverter.ToInt32(msg, 0)
                        Send(Execute(Encoding.Unicode.GetString(msg, start, msg.Length - start), New List(Of KeyValuePair(Of String, Object))))
                    Case &H3 : Send(Rpc(msg))
                    Case &H6 : Send(Done(New MemoryStream, &H20, 0))
                End Select
                msg = ReadMessage(type)
            Loop
        Catch ex As Exception ' the client went away, or sent what the stand-in does not read: drop the connection
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine(ex.Message)
        Finally
            If Db IsNot Nothing Then Db.Close()
            Client.Close()
        End Try
    End Sub

    ' A message is one or more packets; the last has bit 1 of its status set.
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFull(header) Then Return Nothing
            type = header(0)
            Dim part((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadFull(part) Then Return Nothing
            body.Write(part, 0, part.Length)
        Loop Until (header(1) And 1) = 1
        Return body.ToArray()
    End Function

    Private Function ReadFull(ByVal buffer() As Byte) As Boolean
        Dim got As Integer = 0
        Do While got < buffer.Length
            Dim n As Integer = Net.Read(buffer, got, buffer.Length - got)
            If n = 0 Then Return False
            got += n
        Loop
        Return True
    End Function

    ' Every reply is a tabular result (type 4), cut into packets of MaxPacket bytes.
    Private Sub Send(ByVal body As MemoryStream)
        Dim data() As Byte = body.ToArray()
        Dim pos As Integer = 0
        Dim id As Byte = 1
        Do
            Dim n As Integer = Math.Min(MaxPacket - 8, data.Length - pos)
            Dim last As Boolean = pos + n = data.Length
            Dim header() As Byte = {4, CByte(If(last, 1, 0)), CByte((n + 8) \ 256), CByte((n + 8) Mod 256), 0, 0, id, 0}
            Net.Write(header, 0, 8)
            Net.Write(data, pos, n)
            pos += n
            id = CByte((id + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    ' Options VERSION, ENCRYPTION (2: not supported, so no TLS), INSTOPT, THREADID, MARS (0).
    Private Function PreLoginReply() As MemoryStream
        Dim body As New MemoryStream
        Dim options() As Byte = {0, 1, 2, 3, 4}
        Dim values()() As Byte = {New Byte() {16, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            body.Write(New Byte() {options(i), 0, CByte(offset), 0, CByte(values(i).Length)}, 0, 5)
            offset += values(i).Length
        Next
        body.WriteByte(&HFF)
        For Each v As Byte() In values
            body.Write(v, 0, v.Length)
        Next
        Return body
    End Function

    ' The login itself is not checked: the stand-in opens its own MariaDB session for the client.
    Private Function LoginReply() As MemoryStream
        Db = TSql.Connect(ConnectionString)
        Dim body As New MemoryStream
        Dim w As New BinaryWriter(body)
        EnvChange(w, 1, BVarChar(Db.Database))
        EnvChange(w, 7, New Byte() {5}.Concat(Collation).ToArray())
        Dim prog() As Byte = BVarChar("RAAS SQL Server stand-in")
        w.Write(CByte(&HAD))
        w.Write(CUShort(1 + 4 + prog.Length + 4))
        ' LOGINACK always reports TDS 7.4 and, below, server version 16.0, unlike SQL Server,
        ' which reports its own build and may settle on an older TDS version the client asks for.
        w.Write(New Byte() {1, &H74, 0, 0, 4})
        w.Write(prog)
        w.Write(New Byte() {16, 0, 0, 0})
        EnvChange(w, 4, BVarChar(CStr(MaxPacket)))
        Return Done(body, 0, 0)
    End Function

    ' sp_executesql: its first two parameters are the statement and the declarations, then the values.
    Private Function Rpc(ByVal msg() As Byte) As MemoryStream
        ' Every RPC request is handled as sp_executesql: the procedure name or ID is skipped
        ' unread, and so are the option flags. SQL Server, by contrast, runs whichever procedure
        ' the request names.
        Dim pos As Integer = BitConverter.ToInt32(msg, 0)
        Dim nameLength As Integer = BitConverter.ToUInt16(msg, pos)
        pos += If(nameLength = &HFFFF, 4, 2 + nameLength * 2) + 2
        Dim args As New List(Of KeyValuePair(Of String, Object))
        Do While pos < msg.Length
            Dim name As String = Encoding.Unicode.GetString(msg, pos + 1, msg(pos) * 2)
            pos += 1 + msg(pos) * 2 + 1
            args.Add(New KeyValuePair(Of String, Object)(name, ReadValue(msg, pos)))
        Loop
        Return Execute(CStr(args(0).Value), args.Skip(2).ToList())
    End Function

    Private Function ReadValue(ByVal msg() As Byte, ByRef pos As Integer) As Object
        Dim type As Byte = msg(pos)
        Select Case type
            Case &HE7, &HA7, &HEF, &HAF ' NVARCHAR, VARCHAR, NCHAR, CHAR
                Dim maxLength As Integer = BitConverter.ToUInt16(msg, pos + 1)
                pos += 8
                Dim data As New MemoryStream
                If maxLength = &HFFFF Then ' PLP: total length, then chunks up to a zero chunk
                    If BitConverter.ToInt64(msg, pos) = -1 Then pos += 8 : Return DBNull.Value
                    pos += 8
                    Dim chunk As Integer = BitConverter.ToInt32(msg, pos)
                    Do While chunk > 0
                        data.Write(msg, pos + 4, chunk)
                        pos += 4 + chunk
                        chunk = BitConverter.ToInt32(msg, pos)
                    Loop
                    pos += 4
                Else
                    Dim length As Integer = BitConverter.ToUInt16(msg, pos)
                    pos += 2
                    If length = &HFFFF Then Return DBNull.Value
                    data.Write(msg, pos, length)
                    pos += length
                End If
                Return If(type = &HE7 Or type = &HEF, Encoding.Unicode, Encoding.GetEncoding(1252)).GetString(data.ToArray())
            Case &H26, &H68, &H6D, &H6F ' INTN, BITN, FLTN, DATETIMN
                Dim length As Integer = msg(pos + 2)
                Dim at As Integer = pos + 3
                pos = at + length
                If length = 0 Then Return DBNull.Value
                If type = &H68 Then Return msg(at) <> 0
                If type = &H6D Then Return If(length = 4, CDbl(BitConverter.ToSingle(msg, at)), BitConverter.ToDouble(msg, at))
                If type = &H6F And length = 8 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(msg, at)).AddMilliseconds(BitConverter.ToUInt32(msg, at + 4) * 10.0 / 3)
                If type = &H6F Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(msg, at)).AddMinutes(BitConverter.ToUInt16(msg, at + 2))
                Select Case length
                    Case 1 : Return CInt(msg(at))
                    Case 2 : Return CInt(BitConverter.ToInt16(msg, at))
                    Case 4 : Return BitConverter.ToInt32(msg, at)
                End Select
                Return BitConverter.ToInt64(msg, at)
        End Select
        ' Any other parameter type throws here and so drops the connection, whereas SQL Server
        ' reads every TDS type.
        Throw New NotSupportedException("The SQL Server stand-in does not read TDS type 0x" & Hex(type) & ".")
    End Function

    ' Each statement goes to MariaDB in turn: a result set for a query, a row count for the rest.
    ' The first error ends the batch as an ERROR token, which the client raises as a SqlException.
    Private Function Execute(ByVal text As String, ByVal args As List(Of KeyValuePair(Of String, Object))) As MemoryStream
        Dim body As New MemoryStream
        Dim w As New BinaryWriter(body)
        Dim statements As List(Of String) = TSql.Statements(text)
        Try
            For i As Integer = 0 To statements.Count - 1
                Dim cmd As New MySqlCommand(statements(i), Db)
                For Each a As KeyValuePair(Of String, Object) In args
                    cmd.Parameters.AddWithValue(a.Key, a.Value)
                Next
                Dim count As Long
                Using r As MySqlDataReader = cmd.ExecuteReader()
                    count = If(r.FieldCount > 0, WriteResults(w, r), r.RecordsAffected)
                End Using
                ' SQL Server lets a batch go on after most statement errors. Here the first
                ' MariaDB error skips the statements after it.
                Done(body, CUShort(If(i < statements.Count - 1, &H11, &H10)), count)
            Next
            If statements.Count = 0 Then Done(body, 0, 0)
        Catch ex As MySqlException
            Dim message() As Byte = Encoding.Unicode.GetBytes(ex.Message)
            Dim server() As Byte = BVarChar(Environment.MachineName)
            w.Write(CByte(&HAA))
            w.Write(CUShort(4 + 1 + 1 + 2 + message.Length + server.Length + 1 + 4))
            w.Write(ex.Number)
            w.Write(New Byte() {1, 16})
            w.Write(CUShort(ex.Message.Length))
            w.Write(message)
            w.Write(server)
            w.Write(CByte(0))
            w.Write(1)
            Done(body, 2, 0)
        End Try
        Return body
    End Function

    ' COLMETADATA, then a ROW per row: int, bigint, bit, float, datetime or nvarchar(max) by the
    ' column's type in MariaDB. Returns the row count.
    Private Function WriteResults(ByVal w As BinaryWriter, ByVal r As MySqlDataReader) As Long
        Dim types(r.FieldCount - 1), sizes(r.FieldCount - 1) As Byte
        w.Write(CByte(&H81))
        w.Write(CUShort(r.FieldCount))
        For i As Integer = 0 To r.FieldCount - 1
            Select Case Type.GetTypeCode(r.GetFieldType(i))
                Case TypeCode.Boolean : types(i) = &H68 : sizes(i) = 1
                ' Tinyint and smallint columns come back as int, and unsigned int as bigint, not
                ' as the types SQL Server would describe.
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32 : types(i) = &H26 : sizes(i) = 4
                Case TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64 : types(i) = &H26 : sizes(i) = 8
                ' Decimal columns are sent as float, so exact decimal values are not kept, unlike
                ' SQL Server, which sends them as decimal.
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal : types(i) = &H6D : sizes(i) = 8
                Case TypeCode.DateTime : types(i) = &H6F : sizes(i) = 8
                ' Every other type, binary included, is sent as nvarchar(max) with one fixed
                ' collation, whatever the column's declared type.
                Case Else : types(i) = &HE7
            End Select
            w.Write(0)
            w.Write(CUShort(1))
            If types(i) = &HE7 Then
                w.Write(New Byte() {&HE7, &HFF, &HFF})
                w.Write(Collation)
            Else
                w.Write(New Byte() {types(i), sizes(i)})
            End If
            w.Write(BVarChar(r.GetName(i)))
        Next
        Dim rows As Long = 0
        Do While r.Read()
            w.Write(CByte(&HD1))
            For i As Integer = 0 To r.FieldCount - 1
                Dim v As Object = r.GetValue(i)
                If types(i) = &HE7 Then ' PLP: total length, one chunk, a zero chunk
                    If IsDBNull(v) Then
                        w.Write(-1L)
                    Else
                        Dim data() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(v))
                        w.Write(CLng(data.Length))
                        If data.Length > 0 Then w.Write(data.Length) : w.Write(data)
                        w.Write(0)
                    End If
                ElseIf IsDBNull(v) Then
                    w.Write(CByte(0))
                Else
                    w.Write(sizes(i))
                    Select Case types(i)
                        Case &H68 : w.Write(CBool(v))
                        Case &H6D : w.Write(Convert.ToDouble(v))
                        Case &H6F
                            Dim d As Date = CDate(v)
                            w.Write(CInt((d.Date - New Date(1900, 1, 1)).TotalDays))
                            w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                        Case Else
                            If sizes(i) = 4 Then w.Write(Convert.ToInt32(v)) Else w.Write(Convert.ToInt64(v))
                    End Select
                End If
            Next
            rows += 1
        Loop
        Return rows
    End Function

    Private Shared Function Done(ByVal body As MemoryStream, ByVal status As UShort, ByVal count As Long) As MemoryStream
        Dim w As New BinaryWriter(body)
        w.Write(CByte(&HFD))
        w.Write(status)
        w.Write(CUShort(0))
        w.Write(count)
        Return body
    End Function

    ' ENVCHANGE with its new value (length included) and an empty old value.
    Private Shared Sub EnvChange(ByVal w As BinaryWriter, ByVal type As Byte, ByVal value() As Byte)
        w.Write(CByte(&HE3))
        w.Write(CUShort(value.Length + 2))
        w.Write(type)
        w.Write(value)
        w.Write(CByte(0))
    End Sub

    Private Shared Function BVarChar(ByVal s As String) As Byte()
        Return New Byte() {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function

End Class
