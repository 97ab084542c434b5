' Stand-in for SQL Server: one client connection. It answers PRELOGIN, LOGIN7, SQL batches and
' RPC sp_executesql in TDS 7.2 (server version 9.00), running each statement on a MariaDB session
' opened with the login's own user name, password and database.
Public Class TdsSession

    ''' <summary>
    ''' The packet size is fixed here: the size the client asks for in LOGIN7 is ignored, and 4096
    ''' is announced as both the old and new value, whereas SQL Server grants the size the client
    ''' requests.
    ''' </summary>
    Private Const PacketSize As Integer = 4096
    Private Const SpExecuteSql As Integer = 10
    Private ReadOnly _Client As TcpClient
    Private ReadOnly _Stream As NetworkStream
    Private _Db As MySqlConnection

    Public Sub New(ByVal client As TcpClient)
        _Client = client
        _Stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim packetType As Byte
                Dim payload As Byte() = ReadMessage(packetType)
                If payload Is Nothing Then Exit Do
                Select Case packetType
                    Case &H12
                        Send(PreLoginAnswer())
                    Case &H10
                        If Not Login(payload) Then Exit Do
                    Case &H1
                        Dim start As Integer = SkipHeaders(payload)
                        Dim sql As String = Encoding.Unicode.GetString(payload, start, payload.Length - start)
                        Send(Execute(sql, New List(Of MySqlParameter)))
                    Case &H3
                        Send(RunRpc(payload))
                    Case &H6
                        Dim w As New TokenWriter
                        w.Done(&H20, 0)
                        Send(w.ToArray())
                End Select
            Loop
        Catch ex As Exception
            ' The client went away, or sent what the stand-in does not serve: the connection ends.
            If Not TypeOf ex Is IO.IOException Then Console.Error.WriteLine(ex.ToString)
        Finally
            If _Db IsNot Nothing Then _Db.Dispose()
            _Client.Close()
        End Try
    End Sub

#Region "Messages"

    ''' <summary>
    ''' Reads packets until the one marked end of message; Nothing when the client has closed.
    ''' </summary>
    Private Function ReadMessage(ByRef packetType As Byte) As Byte()
        Dim message As New IO.MemoryStream
        Do
            Dim header As Byte() = ReadExact(8)
            If header Is Nothing Then Return Nothing
            packetType = header(0)
            Dim length As Integer = header(2) * 256 + header(3)
            Dim body As Byte() = ReadExact(length - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And &H1) <> 0 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExact(ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = _Stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    ''' <summary>
    ''' Sends a tabular result, split into packets of the negotiated size.
    ''' </summary>
    Private Sub Send(ByVal data As Byte())
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim size As Integer = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last As Boolean = offset + size >= data.Length
            Dim packet(size + 7) As Byte
            packet(0) = &H4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((size + 8) \ 256)
            packet(3) = CByte((size + 8) Mod 256)
            packet(6) = CByte(packetId Mod 256)
            Array.Copy(data, offset, packet, 8, size)
            _Stream.Write(packet, 0, packet.Length)
            offset += size
            packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' SQL batches and RPCs start with ALL_HEADERS, whose first four bytes are its whole length.
    ''' </summary>
    Private Shared Function SkipHeaders(ByVal payload As Byte()) As Integer
        If payload.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(payload, 0)
        If total >= 4 AndAlso total <= payload.Length Then Return total
        Return 0
    End Function

#End Region

#Region "Login"

    ''' <summary>
    ''' VERSION 9.00 and ENCRYPTION not supported, so no TLS follows.
    ''' </summary>
    Private Shared Function PreLoginAnswer() As Byte()
        ' No TLS is offered here, while SQL Server can encrypt the login and the session.
        Return New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 9, 0, 0, 0, 0, 0, 2}
    End Function

    Private Function Login(ByVal p As Byte()) As Boolean
        Dim userName As String = LoginText(p, 40, False)
        Dim database As String = LoginText(p, 68, False)
        Dim csb As New MySqlConnectionStringBuilder
        csb.Server = MariaDbHost
        csb.Port = CUInt(MariaDbPort)
        csb.UserID = userName
        csb.Password = LoginText(p, 44, True)
        csb.Database = database
        csb.GuidFormat = MySqlGuidFormat.None
        csb.AllowUserVariables = True
        csb.Pooling = False

        Dim w As New TokenWriter
        Try
            _Db = New MySqlConnection(csb.ConnectionString)
            _Db.Open()
            Using cmd As New MySqlCommand("SET sql_mode='MSSQL'", _Db)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As MySqlException
            Console.Error.WriteLine("Login refused for '" & userName & "': " & ex.Message)
            w.Error(18456, 1, 14, "Login failed for user '" & userName & "'.")
            w.Done(&H2, 0)
            Send(w.ToArray())
            Return False
        End Try

        w.EnvChangeText(1, database, "")
        w.EnvChangeCollation()
        w.EnvChangeText(4, PacketSize.ToString, PacketSize.ToString)
        w.LoginAck()
        w.Done(0, 0)
        Send(w.ToArray())
        Return True
    End Function

    ''' <summary>
    ''' One of LOGIN7's offset and length pairs; the password's bytes are decoded as the protocol
    ''' scrambles them (each byte XOR A5, then its halves swapped).
    ''' </summary>
    Private Shared Function LoginText(ByVal p As Byte(), ByVal at As Integer, ByVal isPassword As Boolean) As String
        Dim offset As Integer = BitConverter.ToUInt16(p, at)
        Dim bytes(BitConverter.ToUInt16(p, at + 2) * 2 - 1) As Byte
        Array.Copy(p, offset, bytes, 0, bytes.Length)
        If isPassword Then
            For i As Integer = 0 To bytes.Length - 1
                Dim b As Integer = bytes(i) Xor &HA5
                bytes(i) = CByte(((b And &HF) << 4) Or (b >> 4))
            Next
        End If
        Return Encoding.Unicode.GetString(bytes)
    End Function

#End Region

#Region "Statements"

    ''' <summary>
    ''' sp_executesql: its statement, its declaration, then the parameters, bound by name.
    ''' </summary>
    Private Function RunRpc(ByVal p As Byte()) As Byte()
        Dim r As New IO.BinaryReader(New IO.MemoryStream(p))
        r.BaseStream.Position = SkipHeaders(p)
        Dim nameLength As Integer = r.ReadUInt16()
        Dim procName As String
        If nameLength = &HFFFF Then
            procName = If(r.ReadUInt16() = SpExecuteSql, "sp_executesql", "")
        Else
            procName = Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2))
        End If
        r.ReadUInt16()

        Dim values As New List(Of MySqlParameter)
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte()
            values.Add(New MySqlParameter(name, If(ReadParameterValue(r), DBNull.Value)))
        End While

        ' Only sp_executesql is served here; any other procedure name, including one the database
        ' holds, gets error 2812, whereas SQL Server runs the named stored procedure.
        If procName.ToLowerInvariant() <> "sp_executesql" OrElse values.Count = 0 Then
            Dim w As New TokenWriter
            w.Error(2812, 62, 16, "Could not find stored procedure '" & procName & "'.")
            w.Done(&H2, 0)
            Return w.ToArray()
        End If
        Return Execute(CStr(values(0).Value), values.GetRange(2, Math.Max(0, values.Count - 2)))
    End Function

    ''' <summary>
    ''' The types SqlCommand sends for strings and integers: NVARCHAR, NVARCHAR(MAX), NCHAR, NTEXT
    ''' and INTN; Nothing for NULL.
    ''' </summary>
    Private Shared Function ReadParameterValue(ByVal r As IO.BinaryReader) As Object
        Dim typeId As Byte = r.ReadByte()
        Select Case typeId
            Case &HE7, &HEF
                Dim maxLength As Integer = r.ReadUInt16()
                r.ReadBytes(5)
                If maxLength = &HFFFF Then Return ReadPlpText(r)
                Dim length As Integer = r.ReadUInt16()
                If length = &HFFFF Then Return Nothing
                Return Encoding.Unicode.GetString(r.ReadBytes(length))
            Case &H63
                r.ReadInt32()
                r.ReadBytes(5)
                Dim length As Integer = r.ReadInt32()
                If length < 0 Then Return Nothing
                Return Encoding.Unicode.GetString(r.ReadBytes(length))
            Case &H26
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 0 : Return Nothing
                    Case 1 : Return r.ReadByte()
                    Case 2 : Return r.ReadInt16()
                    Case 4 : Return r.ReadInt32()
                    Case Else : Return r.ReadInt64()
                End Select
            Case Else
                ' Dates, decimals, binary and the other parameter types throw here, and Run then
                ' ends the connection; SQL Server accepts every parameter type it defines.
                Throw New NotSupportedException("Parameter type 0x" & typeId.ToString("X2") & " is not served by the SQL Server stand-in.")
        End Select
    End Function

    Private Shared Function ReadPlpText(ByVal r As IO.BinaryReader) As String
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim text As New IO.MemoryStream
        Do
            Dim chunk As Integer = r.ReadInt32()
            If chunk = 0 Then Exit Do
            text.Write(r.ReadBytes(chunk), 0, chunk)
        Loop
        Return Encoding.Unicode.GetString(text.ToArray())
    End Function

    ''' <summary>
    ''' COLMETADATA, ROWs and DONE for each result set; DONE with the row count for other
    ''' statements; ERROR and DONE with MariaDB's own message when a statement fails.
    ''' </summary>
    Private Function Execute(ByVal sql As String, ByVal parameters As List(Of MySqlParameter)) As Byte()
        Dim w As New TokenWriter
        Try
            Using cmd As New MySqlCommand(SqlRewriter.Rewrite(sql), _Db)
                cmd.Parameters.AddRange(parameters.ToArray())
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    Dim anyResult As Boolean = False
                    Do
                        If reader.FieldCount > 0 Then
                            anyResult = True
                            w.ColumnMetadata(reader)
                            Dim count As Long = 0
                            While reader.Read()
                                w.Row(reader)
                                count += 1
                            End While
                            w.Done(&H11, count)
                        End If
                    Loop While reader.NextResult()
                    If anyResult Then
                        w.Done(0, 0)
                    Else
                        w.Done(&H10, Math.Max(0, reader.RecordsAffected))
                    End If
                End Using
            End Using
        Catch ex As MySqlException
            w.Error(ex.Number, 1, 16, ex.Message)
            w.Done(&H2, 0)
        End Try
        Return w.ToArray()
    End Function

#End Region

End Class
