' Stand-in for SQL Server, which can't be had here: a TDS 7.4 endpoint (Microsoft's MS-TDS
' specification) on 127.0.0.1:1433 that speaks as much of the protocol as System.Data.SqlClient needs
' for LeadAssembler's calls, and hands the SQL itself to MariaDB in the database named at login.
' A batch or sp_executesql statement that starts with a stored procedure's name ("stp_x 1, 'a'") runs
' as CALL stp_x(1, 'a'), an RPC runs CALL name(...) with its values bound in the order sent,
' sp_executesql binds its @names, and other text runs as given under MariaDB's sql_mode MSSQL.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySqlConnector

Public Class SqlServer
    ' Packet types.
    Private Const SqlBatch As Byte = &H1, Rpc As Byte = &H3, TabularResult As Byte = &H4
    Private Const Attention As Byte = &H6, Login7 As Byte = &H10, PreLogin As Byte = &H12
    ' DONE status bits.
    Private Const DoneMore As Short = &H1, DoneError As Short = &H2, DoneCount As Short = &H10, DoneAttn As Short = &H20
    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, sort id 52, code page 1252.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly stream As NetworkStream
    Private packetSize As Integer = 4096
    Private database As String = ""
    Private mariaDb As MySqlConnection

    Public Shared Sub Listen(ByVal port As Integer)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New SqlServer(client.GetStream())
            Dim worker As New Threading.Thread(Sub() session.Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub New(ByVal clientStream As NetworkStream)
        stream = clientStream
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Dim type As Byte
            Dim message As Byte() = ReadMessage(type)
            Do While message IsNot Nothing
                Select Case type
                    Case PreLogin : Send(PreLoginResponse())
                    Case Login7 : If Not Login(message) Then Exit Do
                    Case SqlBatch : Execute(ReadBatchText(message), Nothing, False)
                    Case Rpc : ExecuteRpc(message)
                    Case Attention
                        Dim reply As New Tokens
                        reply.Done(&HFD, DoneAttn, 0, 0)
                        Send(reply.ToArray())
                    ' Every other packet type gets error 50000 here. That includes transaction
                    ' manager requests (type 0x0E), which SqlClient sends for BeginTransaction and
                    ' which real SQL Server serves.
                    Case Else : Send(ErrorReply(&HFD, 50000, "Unsupported TDS packet type " & type))
                End Select
                message = ReadMessage(type)
            Loop
        Catch ex As IOException
            ' The client went away.
        Finally
            If mariaDb IsNot Nothing Then mariaDb.Dispose()
            client.Close()
        End Try
    End Sub

    ' --- Packets -----------------------------------------------------------------------------

    ''' <summary>Reads the packets of one message up to the one marked end-of-message; Nothing at end of stream.</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim data As New MemoryStream
        Do
            Dim header As Byte() = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim body As Byte() = ReadExactly(header(2) * 256 + header(3) - 8)
            If body Is Nothing Then Return Nothing
            data.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return data.ToArray()
        Loop
    End Function

    Private Function ReadExactly(ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        Do While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        Loop
        Return buffer
    End Function

    ''' <summary>Sends a tabular result, split into packets of the negotiated size.</summary>
    Private Sub Send(ByVal payload As Byte())
        Dim room As Integer = packetSize - 8
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim n As Integer = Math.Min(room, payload.Length - offset)
            Dim last As Boolean = offset + n >= payload.Length
            Dim length As Integer = n + 8
            Dim header As Byte() = {TabularResult, CByte(If(last, 1, 0)), CByte(length >> 8), CByte(length And &HFF), 0, 0, CByte(packetId And &HFF), 0}
            stream.Write(header, 0, 8)
            stream.Write(payload, offset, n)
            offset += n
            packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    ' --- Login ---------------------------------------------------------------------------------

    Private Shared Function PreLoginResponse() As Byte()
        ' Options VERSION, ENCRYPTION (NOT_SUP, so the login comes in clear), INSTOPT and MARS, then
        ' the terminator; offsets and lengths are big-endian and count from the start of the message.
        Dim options As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim tokens As Byte() = {0, 1, 2, 4}
        Dim result As New MemoryStream
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            result.Write(New Byte() {tokens(i), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(options(i).Length)}, 0, 5)
            offset += options(i).Length
        Next
        result.WriteByte(&HFF)
        For Each data As Byte() In options
            result.Write(data, 0, data.Length)
        Next
        Return result.ToArray()
    End Function

    ''' <summary>Takes any user and password, and opens the MariaDB database the login names.</summary>
    Private Function Login(ByVal message As Byte()) As Boolean
        Dim requested As Integer = BitConverter.ToInt32(message, 8)
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        database = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
        Try
            mariaDb = OpenMariaDb(database)
        Catch ex As MySqlException
            Send(ErrorReply(&HFD, 4060, "Cannot open database """ & database & """ requested by the login. " & ex.Message))
            Return False
        End Try
        Dim reply As New Tokens
        reply.EnvChange(1, Encoding.Unicode.GetBytes(database), True)
        reply.EnvChange(7, Collation, False)
        reply.EnvChange(4, Encoding.Unicode.GetBytes(packetSize.ToString()), True)
        Dim program As Byte() = Encoding.Unicode.GetBytes("Microsoft SQL Server")
        reply.Byte(&HAD)  ' LOGINACK
        reply.Short(CShort(1 + 4 + 1 + program.Length + 4))
        reply.Byte(1)
        reply.Bytes(New Byte() {&H74, 0, 0, &H4})  ' TDS 7.4, big-endian
        reply.Byte(CByte(program.Length \ 2))
        reply.Bytes(program)
        reply.Bytes(New Byte() {15, 0, 7, &HD0})
        reply.Done(&HFD, 0, 0, 0)
        Send(reply.ToArray())
        Return True
    End Function

    ' --- Requests ------------------------------------------------------------------------------

    Private Shared Function ReadBatchText(ByVal message As Byte()) As String
        Dim headers As Integer = BitConverter.ToInt32(message, 0)
        Return Encoding.Unicode.GetString(message, headers, message.Length - headers)
    End Function

    ''' <summary>"stp_name 1, 'a'" becomes "CALL stp_name(1, 'a')" when stp_name is a procedure of the database.</summary>
    Private Function Translate(ByVal text As String) As String
        Dim m As Match = Regex.Match(text, "^\s*([A-Za-z_][A-Za-z0-9_]*)(.*)$", RegexOptions.Singleline)
        If Not m.Success Then Return text
        Using check As New MySqlCommand("SELECT COUNT(*) FROM information_schema.ROUTINES WHERE ROUTINE_SCHEMA = DATABASE() AND ROUTINE_TYPE = 'PROCEDURE' AND ROUTINE_NAME = @name", Connection())
            check.Parameters.AddWithValue("@name", m.Groups(1).Value)
            If Convert.ToInt64(check.ExecuteScalar()) = 0 Then Return text
        End Using
        Return "CALL " & m.Groups(1).Value & "(" & m.Groups(2).Value.Trim() & ")"
    End Function

    Private Sub ExecuteRpc(ByVal message As Byte())
        Dim reader As New RpcReader(message)
        Dim procId As Integer = -1
        Dim procName As String = ""
        Dim nameLength As Integer = reader.Word()
        If nameLength = &HFFFF Then procId = reader.Word() Else procName = reader.Unicode(nameLength)
        reader.Word()  ' option flags
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        Try
            Do While Not reader.AtEnd
                names.Add(reader.Unicode(reader.Byte()))
                ' The status flags are read and dropped, so an output parameter is bound as a
                ' plain input and its new value never comes back. Real SQL Server returns output
                ' parameters in RETURNVALUE tokens.
                reader.Byte()  ' status flags
                values.Add(reader.Value())
            Loop
        Catch ex As NotSupportedException
            Send(ErrorReply(&HFE, 50000, ex.Message))
            Return
        End Try
        Dim parameters As New List(Of MySqlParameter)
        Dim sql As String
        ' Only procedure id 10 (sp_executesql) is run. Real SQL Server also serves the other
        ' well-known ids, such as sp_prepare and sp_execute, which get error 2812 here.
        If procId = 10 Then
            ' sp_executesql: the statement, the declaration of its parameters, then the parameters.
            sql = Translate(CStr(values(0)))
            For i As Integer = 2 To values.Count - 1
                parameters.Add(New MySqlParameter(names(i), values(i)))
            Next
        ElseIf procName <> "" Then
            Dim placeholders As New List(Of String)
            For i As Integer = 0 To values.Count - 1
                placeholders.Add("@p" & i)
                parameters.Add(New MySqlParameter("@p" & i, values(i)))
            Next
            sql = "CALL " & procName & "(" & String.Join(", ", placeholders) & ")"
        Else
            Send(ErrorReply(&HFE, 2812, "Could not find stored procedure with id " & procId & "."))
            Return
        End If
        Execute(sql, parameters, True)
    End Sub

    ''' <summary>Runs the SQL on MariaDB and sends each result set, the rows affected, or the error.</summary>
    Private Sub Execute(ByVal sql As String, ByVal parameters As List(Of MySqlParameter), ByVal isRpc As Boolean)
        Dim reply As New Tokens
        Dim doneToken As Byte = If(isRpc, CByte(&HFF), CByte(&HFD))
        Dim finalToken As Byte = If(isRpc, CByte(&HFE), CByte(&HFD))
        Try
            If Not isRpc Then sql = Translate(sql)
            Using command As New MySqlCommand(sql, Connection())
                command.CommandTimeout = 0
                If parameters IsNot Nothing Then command.Parameters.AddRange(parameters.ToArray())
                Using reader As MySqlDataReader = command.ExecuteReader()
                    Do
                        If reader.FieldCount > 0 Then
                            Dim kinds As Byte() = reply.ColumnMetadata(reader)
                            Dim rows As Long = 0
                            Do While reader.Read()
                                reply.Row(reader, kinds)
                                rows += 1
                            Loop
                            reply.Done(doneToken, DoneMore Or DoneCount, &HC1, rows)
                        End If
                    Loop While reader.NextResult()
                    Dim affected As Integer = reader.RecordsAffected
                    If isRpc Then
                        ' RETURNSTATUS is always 0, whatever the MariaDB procedure did. Real SQL
                        ' Server sends the value of the procedure's RETURN statement.
                        reply.Byte(&H79)  ' RETURNSTATUS
                        reply.Int(0)
                    End If
                    reply.Done(finalToken, If(affected >= 0, DoneCount, 0S), 0, Math.Max(affected, 0))
                End Using
            End Using
        Catch ex As Exception
            ' The error number is MariaDB's own, not SQL Server's. Code that checks
            ' SqlException.Number for SQL Server values, such as 2627 for a duplicate key, sees
            ' MariaDB's numbers instead, such as 1062 for a duplicate entry.
            reply.ErrorToken(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), ex.Message)
            reply.Done(finalToken, DoneError, 0, 0)
        End Try
        Send(reply.ToArray())
    End Sub

    Private Function Connection() As MySqlConnection
        If mariaDb.State <> System.Data.ConnectionState.Open Then
            mariaDb.Dispose()
            mariaDb = OpenMariaDb(database)
        End If
        Return mariaDb
    End Function

    Private Shared Function ErrorReply(ByVal doneToken As Byte, ByVal number As Integer, ByVal text As String) As Byte()
        Dim reply As New Tokens
        reply.ErrorToken(number, text)
        reply.Done(doneToken, DoneError, 0, 0)
        Return reply.ToArray()
    End Function

    ''' <summary>Reads an RPC request: the headers, then names and typed values.</summary>
    Private Class RpcReader
        Private ReadOnly data As Byte()
        Private pos As Integer

        Public Sub New(ByVal message As Byte())
            data = message
            pos = BitConverter.ToInt32(message, 0)  ' skips ALL_HEADERS
        End Sub

        Public ReadOnly Property AtEnd As Boolean
            Get
                Return pos >= data.Length
            End Get
        End Property

        Public Function [Byte]() As Integer
            pos += 1
            Return data(pos - 1)
        End Function

        Public Function Word() As Integer
            pos += 2
            Return BitConverter.ToUInt16(data, pos - 2)
        End Function

        Public Function Unicode(ByVal chars As Integer) As String
            pos += chars * 2
            Return Encoding.Unicode.GetString(data, pos - chars * 2, chars * 2)
        End Function

        Private Function Take(ByVal count As Integer) As Byte()
            Dim result(count - 1) As Byte
            Array.Copy(data, pos, result, 0, count)
            pos += count
            Return result
        End Function

        ''' <summary>One value with its TYPE_INFO: the types SqlClient sends for this code's parameters.</summary>
        Public Function Value() As Object
            Dim type As Integer = [Byte]()
            Select Case type
                Case &H1F  ' NULLTYPE
                    Return DBNull.Value
                Case &H26, &H68, &H6D, &H6F  ' INTN, BITN, FLTN, DATETIMN
                    [Byte]()  ' maximum length
                    Dim length As Integer = [Byte]()
                    If length = 0 Then Return DBNull.Value
                    Dim bytes As Byte() = Take(length)
                    Select Case type
                        Case &H26
                            Select Case length
                                Case 1 : Return bytes(0)
                                Case 2 : Return BitConverter.ToInt16(bytes, 0)
                                Case 4 : Return BitConverter.ToInt32(bytes, 0)
                                Case Else : Return BitConverter.ToInt64(bytes, 0)
                            End Select
                        Case &H68 : Return bytes(0) <> 0
                        Case &H6D : Return If(length = 4, CDbl(BitConverter.ToSingle(bytes, 0)), BitConverter.ToDouble(bytes, 0))
                        Case Else
                            If length = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(bytes, 0)).AddMinutes(BitConverter.ToUInt16(bytes, 2))
                            Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(bytes, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(bytes, 4) * 10 / 3.0))
                    End Select
                Case &HA7, &HAF, &HE7, &HEF  ' BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR
                    Dim maxLength As Integer = Word()
                    pos += 5  ' collation
                    Dim bytes As Byte()
                    If maxLength = &HFFFF Then
                        bytes = Plp()
                    Else
                        Dim length As Integer = Word()
                        bytes = If(length = &HFFFF, Nothing, Take(length))
                    End If
                    If bytes Is Nothing Then Return DBNull.Value
                    Return If(type = &HA7 OrElse type = &HAF, Encoding.GetEncoding(1252), Encoding.Unicode).GetString(bytes)
            End Select
            ' Any other parameter type, such as decimal, varbinary or uniqueidentifier, ends here
            ' and the client gets an error reply, whereas real SQL Server accepts those types.
            Throw New NotSupportedException("The SQL Server stand-in does not take parameters of TDS type 0x" & type.ToString("X2") & ".")
        End Function

        ''' <summary>A (max) value in chunks; Nothing for NULL.</summary>
        Private Function Plp() As Byte()
            Dim total As ULong = BitConverter.ToUInt64(data, pos)
            pos += 8
            If total = ULong.MaxValue Then Return Nothing
            Dim result As New MemoryStream
            Do
                Dim chunk As Integer = BitConverter.ToInt32(data, pos)
                pos += 4
                If chunk = 0 Then Return result.ToArray()
                result.Write(data, pos, chunk)
                pos += chunk
            Loop
        End Function
    End Class

    ''' <summary>Writes the token stream of a tabular result.</summary>
    Private Class Tokens
        ' The kinds of column this stand-in sends.
        Private Const Int4 As Byte = 1, Int8 As Byte = 2, Bit As Byte = 3, Float As Byte = 4, DateTimeKind As Byte = 5, Text As Byte = 6
        Private ReadOnly buffer As New MemoryStream
        Private ReadOnly writer As New BinaryWriter(buffer)

        Public Function ToArray() As Byte()
            writer.Flush()
            Return buffer.ToArray()
        End Function

        Public Sub [Byte](ByVal value As Byte)
            writer.Write(value)
        End Sub

        Public Sub [Short](ByVal value As Short)
            writer.Write(value)
        End Sub

        Public Sub Int(ByVal value As Integer)
            writer.Write(value)
        End Sub

        Public Sub Bytes(ByVal value As Byte())
            writer.Write(value)
        End Sub

        Private Sub BVarChar(ByVal value As String)
            writer.Write(CByte(value.Length))
            writer.Write(Encoding.Unicode.GetBytes(value))
        End Sub

        ''' <summary>ENVCHANGE with a new value and an empty old one; strings count characters, bytes count bytes.</summary>
        Public Sub EnvChange(ByVal type As Byte, ByVal newValue As Byte(), ByVal isString As Boolean)
            writer.Write(CByte(&HE3))
            writer.Write(CShort(1 + 1 + newValue.Length + 1))
            writer.Write(type)
            writer.Write(CByte(If(isString, newValue.Length \ 2, newValue.Length)))
            writer.Write(newValue)
            writer.Write(CByte(0))
        End Sub

        Public Sub Done(ByVal type As Byte, ByVal status As Short, ByVal command As Short, ByVal rows As Long)
            writer.Write(type)
            writer.Write(status)
            writer.Write(command)
            writer.Write(rows)
        End Sub

        Public Sub ErrorToken(ByVal number As Integer, ByVal message As String)
            Dim text As Byte() = Encoding.Unicode.GetBytes(message)
            Dim server As Byte() = Encoding.Unicode.GetBytes("localhost")
            writer.Write(CByte(&HAA))
            writer.Write(CShort(4 + 1 + 1 + 2 + text.Length + 1 + server.Length + 1 + 4))
            writer.Write(number)
            writer.Write(CByte(1))   ' state
            writer.Write(CByte(16))  ' class: an error the user can correct
            writer.Write(CShort(message.Length))
            writer.Write(text)
            writer.Write(CByte(server.Length \ 2))
            writer.Write(server)
            writer.Write(CByte(0))   ' procedure name
            writer.Write(1)          ' line number
        End Sub

        ''' <summary>COLMETADATA for the reader's columns; returns the kind chosen for each.</summary>
        Public Function ColumnMetadata(ByVal reader As MySqlDataReader) As Byte()
            Dim kinds(reader.FieldCount - 1) As Byte
            writer.Write(CByte(&H81))
            writer.Write(CShort(reader.FieldCount))
            For i As Integer = 0 To reader.FieldCount - 1
                Dim type As Type = reader.GetFieldType(i)
                writer.Write(0)          ' user type
                writer.Write(CShort(1))  ' nullable
                If type Is GetType(Boolean) Then
                    kinds(i) = Bit
                    writer.Write(New Byte() {&H68, 1})
                ElseIf type Is GetType(Long) OrElse type Is GetType(ULong) OrElse type Is GetType(UInteger) Then
                    kinds(i) = Int8
                    writer.Write(New Byte() {&H26, 8})
                ElseIf type Is GetType(Integer) OrElse type Is GetType(Short) OrElse type Is GetType(UShort) OrElse type Is GetType(SByte) OrElse type Is GetType(Byte) Then
                    kinds(i) = Int4
                    writer.Write(New Byte() {&H26, 4})
                ElseIf type Is GetType(Decimal) OrElse type Is GetType(Double) OrElse type Is GetType(Single) Then
                    kinds(i) = Float
                    writer.Write(New Byte() {&H6D, 8})
                ElseIf type Is GetType(DateTime) Then
                    kinds(i) = DateTimeKind
                    writer.Write(New Byte() {&H6F, 8})
                Else
                    kinds(i) = Text  ' nvarchar(max)
                    writer.Write(New Byte() {&HE7, &HFF, &HFF})
                    writer.Write(Collation)
                End If
                BVarChar(reader.GetName(i))
            Next
            Return kinds
        End Function

        Public Sub Row(ByVal reader As MySqlDataReader, ByVal kinds As Byte())
            writer.Write(CByte(&HD1))
            For i As Integer = 0 To kinds.Length - 1
                Dim value As Object = reader.GetValue(i)
                If kinds(i) = Text Then
                    If value Is DBNull.Value Then
                        writer.Write(ULong.MaxValue)
                    Else
                        Dim bytes As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                        writer.Write(CLng(bytes.Length))
                        If bytes.Length > 0 Then
                            writer.Write(bytes.Length)
                            writer.Write(bytes)
                        End If
                        writer.Write(0)
                    End If
                ElseIf value Is DBNull.Value Then
                    writer.Write(CByte(0))
                Else
                    Select Case kinds(i)
                        Case Int4
                            writer.Write(CByte(4))
                            writer.Write(Convert.ToInt32(value))
                        Case Int8
                            writer.Write(CByte(8))
                            writer.Write(Convert.ToInt64(value))
                        Case Bit
                            writer.Write(CByte(1))
                            writer.Write(CByte(If(CBool(value), 1, 0)))
                        Case Float
                            writer.Write(CByte(8))
                            writer.Write(Convert.ToDouble(value))
                        Case DateTimeKind
                            Dim moment As DateTime = CDate(value)
                            writer.Write(CByte(8))
                            writer.Write((moment.Date - New DateTime(1900, 1, 1)).Days)
                            writer.Write(CUInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 3 / 10)))
                    End Select
                End If
            Next
        End Sub
    End Class
End Class
