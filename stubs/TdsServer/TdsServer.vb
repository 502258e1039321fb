' Stand-in for SQL Server (none runs here): a small TDS server over SQLite. It speaks the part of
' TDS 7.x (MS-TDS) that System.Data.SqlClient uses for text commands: PRELOGIN (no
' encryption), LOGIN7 (its AttachDbFilename field, or else its database name, is the database
' file), SQL BATCH, RPC (sp_executesql, for text with NVARCHAR parameters) and ATTENTION. The
' SQL runs through the SqlServerCe stand-in, so the file is SQLite and all-digit text compares
' with numbers by value, as there.
' Usage: TdsServer [port]   (listens on 127.0.0.1 only; port 1433 by default)

Module TdsServer
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1433)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.Out.WriteLine("listening on 127.0.0.1:" & port)
        Console.Out.Flush()
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection: reads TDS messages and answers them.</summary>
Class Session
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private db As SqlCeConnection
    Private reply As New MemoryStream   ' tokens of the answer being built
    ' SQL_Latin1_General_CP1_CI_AS; nvarchar text is UTF-16 whatever the collation.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub New(ByVal c As TcpClient)
        client = c
        net = c.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim payload As Byte() = Nothing
                Dim type As Integer = ReadMessage(payload)
                Select Case type
                    Case -1 : Exit Do
                    Case &H12 : PreLogin()
                    Case &H10 : Login(payload)
                    Case 1 : Batch(payload)
                    Case 3 : Rpc(payload)
                    Case 6 : Done(&H20, 0)          ' ATTENTION: the answer is already sent
                    Case Else
                        Fail("TDS message type " & type & " is not supported here (only SQL text, with NVARCHAR parameters)")
                End Select
                Send()
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine(ex.ToString())
        Finally
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ----

    ''' <summary>Reads the packets of one message up to the end-of-message bit; -1 at end of stream.
    ''' A RESETCONNECTION bit (pooled connection reused) needs nothing here: no session state.</summary>
    Private Function ReadMessage(ByRef payload As Byte()) As Integer
        Dim all As New MemoryStream, type As Integer = -1
        Do
            Dim head(7) As Byte
            If Not ReadFull(head, True) Then Return -1
            If type = -1 Then type = head(0)
            Dim body((head(2) * 256 + head(3)) - 9) As Byte
            ReadFull(body, False)
            all.Write(body, 0, body.Length)
            If (head(1) And 1) <> 0 Then Exit Do
        Loop
        payload = all.ToArray()
        Return type
    End Function

    Private Function ReadFull(ByVal buf As Byte(), ByVal eofOk As Boolean) As Boolean
        Dim got As Integer = 0
        While got < buf.Length
            Dim n As Integer = net.Read(buf, got, buf.Length - got)
            If n = 0 Then
                If eofOk AndAlso got = 0 Then Return False
                Throw New EndOfStreamException()
            End If
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends the built reply as tabular-result packets of at most 4096 bytes.</summary>
    Private Sub Send()
        Dim data As Byte() = reply.ToArray()
        reply = New MemoryStream
        Dim pos As Integer = 0, id As Byte = 1
        Do
            Dim n As Integer = Math.Min(4096 - 8, data.Length - pos)
            Dim last As Boolean = pos + n = data.Length
            Dim head As Byte() = {4, If(last, 1, 0), (n + 8) \ 256, (n + 8) Mod 256, 0, 0, id, 0}
            net.Write(head, 0, 8)
            net.Write(data, pos, n)
            pos += n
            id = CByte((id + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    ' ---- token writing ----

    ''' <summary>Bytes of the parts: Byte as is, Short/UShort/Integer/Long little-endian,
    ''' String as UTF-16LE, Byte() as is.</summary>
    Private Shared Function Cat(ByVal ParamArray parts As Object()) As Byte()
        Dim m As New MemoryStream
        For Each x As Object In parts
            Dim b As Byte()
            If TypeOf x Is Byte() Then
                b = x
            ElseIf TypeOf x Is String Then
                b = Encoding.Unicode.GetBytes(x)
            ElseIf TypeOf x Is Byte Then
                b = New Byte() {x}
            Else
                b = BitConverter.GetBytes(x)
            End If
            m.Write(b, 0, b.Length)
        Next
        Return m.ToArray()
    End Function

    Private Sub Put(ByVal ParamArray parts As Object())
        Dim b As Byte() = Cat(parts)
        reply.Write(b, 0, b.Length)
    End Sub

    ''' <summary>A token with a USHORT length before its body.</summary>
    Private Sub Token(ByVal type As Byte, ByVal ParamArray parts As Object())
        Dim body As Byte() = Cat(parts)
        Put(type, CUShort(body.Length), body)
    End Sub

    ''' <summary>B_VARCHAR: a byte of character count, then UTF-16LE.</summary>
    Private Shared Function BVar(ByVal s As String) As Byte()
        Return Cat(CByte(s.Length), s)
    End Function

    ''' <summary>DONE: status (&H2 error, &H10 count valid, &H20 attention ack), row count.</summary>
    Private Sub Done(ByVal status As Integer, ByVal count As Long)
        Put(CByte(&HFD), CUShort(status), CUShort(0), count)
    End Sub

    ''' <summary>Drops what was built and answers with an ERROR token and a DONE with the error bit.</summary>
    Private Sub Fail(ByVal message As String)
        reply = New MemoryStream
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Token(&HAA, 50000, CByte(1), CByte(16), CUShort(message.Length), message, BVar("TdsServer"), BVar(""), 0)
        Done(2, 0)
    End Sub

    ' ---- messages ----

    ''' <summary>PRELOGIN answer: VERSION, ENCRYPTION = not supported (so no TLS), INSTOPT = match, MARS off.
    ''' Option offsets and lengths are big-endian.</summary>
    Private Sub PreLogin()
        Put(CByte(0), CByte(0), CByte(21), CByte(0), CByte(6),
            CByte(1), CByte(0), CByte(27), CByte(0), CByte(1),
            CByte(2), CByte(0), CByte(28), CByte(0), CByte(1),
            CByte(4), CByte(0), CByte(29), CByte(0), CByte(1), CByte(&HFF),
            New Byte() {15, 0, 7, &HD0, 0, 0}, CByte(2), CByte(0), CByte(0))
    End Sub

    ''' <summary>LOGIN7: opens the file named by AttachDbFilename (offset/length at 82/84), or by the
    ''' database name (68/70) when that is empty; answers LOGINACK + ENVCHANGEs + DONE, or an error.</summary>
    Private Sub Login(ByVal p As Byte())
        Dim file As String = Field(p, 82)
        If file = "" Then file = Field(p, 68)
        Try
            If file = "" Then Throw New Exception("No database file: give AttachDbFilename=")
            db = New SqlCeConnection("Data Source=" & file)
            db.Open()
            Using check As New SqlCeCommand("SELECT count(*) FROM sqlite_master", db)
                check.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            If db IsNot Nothing Then db.Dispose()
            db = Nothing
            Fail("Cannot open database file '" & file & "': " & ex.Message)
            Return
        End Try
        ' LOGINACK: interface SQL_TSQL, the client's TDS version (sent high byte first), name, version.
        Token(&HAD, CByte(1), New Byte() {p(7), p(6), p(5), p(4)}, BVar("TdsServer"), New Byte() {15, 0, 7, &HD0})
        Token(&HE3, CByte(1), BVar(Path.GetFileNameWithoutExtension(file)), BVar(""))   ' database
        Token(&HE3, CByte(7), CByte(5), Collation, CByte(0))                             ' collation
        Token(&HE3, CByte(4), BVar("4096"), BVar("4096"))                                ' packet size
        Done(0, 0)
    End Sub

    ''' <summary>A string of the LOGIN7 packet from its USHORT offset and character count.</summary>
    Private Shared Function Field(ByVal p As Byte(), ByVal at As Integer) As String
        Return Encoding.Unicode.GetString(p, BitConverter.ToUInt16(p, at), BitConverter.ToUInt16(p, at + 2) * 2)
    End Function

    ''' <summary>SQL BATCH: skips ALL_HEADERS, runs the UTF-16LE SQL text.</summary>
    Private Sub Batch(ByVal p As Byte())
        Dim skip As Integer = BitConverter.ToInt32(p, 0)
        Execute(Encoding.Unicode.GetString(p, skip, p.Length - skip), New Dictionary(Of String, Object))
    End Sub

    ''' <summary>RPC: sp_executesql. After ALL_HEADERS, the procedure's id (or name) and option flags
    ''' come its parameters: the SQL, the declarations of the rest (not needed here), then the
    ''' values by name. Each is NVARCHAR: USHORT length, or PLP (total length, chunks up to a 0).</summary>
    Private Sub Rpc(ByVal p As Byte())
        Dim pos As Integer = BitConverter.ToInt32(p, 0)
        Dim nameLen As Integer = BitConverter.ToUInt16(p, pos)
        pos += If(nameLen = &HFFFF, 4, 2 + nameLen * 2) + 2
        Dim sql As String = "", values As New Dictionary(Of String, Object), index As Integer = 0
        While pos < p.Length
            Dim name As String = Encoding.Unicode.GetString(p, pos + 1, p(pos) * 2)
            pos += p(pos) * 2 + 2                                   ' name, status flags
            If p(pos) <> &HE7 AndAlso p(pos) <> &HEF Then
                Fail("Parameter type " & p(pos) & " is not supported here (only NVARCHAR)")
                Return
            End If
            Dim plp As Boolean = BitConverter.ToUInt16(p, pos + 1) = &HFFFF
            pos += 8                                                ' type, max length, collation
            Dim text As New MemoryStream, isNull As Boolean
            If plp Then
                isNull = BitConverter.ToInt64(p, pos) = -1
                pos += 8
                Do Until isNull
                    Dim n As Integer = BitConverter.ToInt32(p, pos)
                    pos += 4 + n
                    If n = 0 Then Exit Do
                    text.Write(p, pos - n, n)
                Loop
            Else
                Dim n As Integer = BitConverter.ToUInt16(p, pos)
                isNull = n = &HFFFF
                If Not isNull Then text.Write(p, pos + 2, n) : pos += n
                pos += 2
            End If
            Dim value As Object = If(isNull, DBNull.Value, Encoding.Unicode.GetString(text.ToArray()))
            If index = 0 Then
                sql = value.ToString
            ElseIf index > 1 Then
                values(name) = value
            End If
            index += 1
        End While
        Execute(sql, values)
    End Sub

    ''' <summary>Runs the SQL with the values bound by name; a result with columns is sent as rows,
    ''' otherwise a DONE with the number of rows changed.</summary>
    Private Sub Execute(ByVal sql As String, ByVal values As Dictionary(Of String, Object))
        Try
            Using cmd As New SqlCeCommand(sql, db)
                For Each kv As KeyValuePair(Of String, Object) In values
                    cmd.Parameters.AddWithValue(kv.Key, kv.Value)
                Next
                Using r As SqlCeDataReader = cmd.ExecuteReader()
                    If r.FieldCount > 0 Then
                        SendRows(r)
                    ElseIf r.RecordsAffected >= 0 Then
                        Done(&H10, r.RecordsAffected)
                    Else
                        Done(0, 0)
                    End If
                End Using
            End Using
        Catch ex As Exception
            Fail(ex.Message)
        End Try
    End Sub

    ''' <summary>COLMETADATA + ROWs + DONE. A column whose non-null values are all integers goes as
    ''' bigint (INTN, 8); any other (and an all-null one) as NVARCHAR(4000) text.</summary>
    Private Sub SendRows(ByVal r As SqlCeDataReader)
        Dim n As Integer = r.FieldCount
        Dim rows As New List(Of Object())
        While r.Read()
            Dim v(n - 1) As Object
            For i As Integer = 0 To n - 1
                v(i) = r(i)
            Next
            rows.Add(v)
        End While
        Dim isInt(n - 1) As Boolean
        For i As Integer = 0 To n - 1
            Dim seen As Boolean = False, allInt As Boolean = True
            For Each v As Object() In rows
                If Not IsDBNull(v(i)) Then
                    seen = True
                    If Not TypeOf v(i) Is Long Then allInt = False
                End If
            Next
            isInt(i) = seen AndAlso allInt
        Next
        Put(CByte(&H81), CUShort(n))
        For i As Integer = 0 To n - 1
            Put(0, CUShort(1))                                  ' user type; flags: nullable
            If isInt(i) Then Put(CByte(&H26), CByte(8)) Else Put(CByte(&HE7), CUShort(8000), Collation)
            Put(BVar(r.GetName(i)))
        Next
        For Each v As Object() In rows
            Put(CByte(&HD1))
            For i As Integer = 0 To n - 1
                If isInt(i) Then
                    If IsDBNull(v(i)) Then Put(CByte(0)) Else Put(CByte(8), CLng(v(i)))
                ElseIf IsDBNull(v(i)) Then
                    Put(CUShort(&HFFFF))
                Else
                    Dim s As String = Convert.ToString(v(i), CultureInfo.InvariantCulture)
                    If s.Length > 4000 Then s = s.Substring(0, 4000)
                    Put(CUShort(s.Length * 2), s)
                End If
            Next
        Next
        Done(&H10, rows.Count)
    End Sub
End Class
