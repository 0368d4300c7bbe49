' Part of the SQL Server stand-in (see Program.vb): one client connection, whose TDS requests it reads and
' answers with TDS token streams, as MS-TDS describes them.
Public Class TdsSession
    Private Const PacketSize As Integer = 4096
    Private Const DoneMore As Short = &H1, DoneError As Short = &H2, DoneCount As Short = &H10
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly FirstDay As New Date(1, 1, 1)
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly db As Database

    Public Sub New(client As TcpClient, db As Database)
        Me.client = client
        Me.stream = client.GetStream()
        Me.db = db
    End Sub

    Public Sub Run()
        Try
            Dim type As Byte
            Dim message As Byte() = ReadMessage(type)
            While message IsNot Nothing
                ' Message types other than these four get no answer here, whereas SQL Server
                ' answers each request it receives.
                Select Case type
                    Case &H12 : Send(PreLoginAnswer())
                    ' Every login succeeds because the LOGIN7 message is never read, so the user
                    ' name, password and database are ignored; SQL Server refuses a login it
                    ' cannot authenticate.
                    Case &H10 : Send(LoginAnswer())
                    Case &H1, &H3 : Send(RequestAnswer(message, type = &H3))
                    ' Attention only gets its acknowledgement, since each request runs to
                    ' completion before the next message is read, so nothing is ever cancelled;
                    ' SQL Server stops the running request.
                    Case &H6 : Send(Done(&HFD, &H20, 0, 0))
                End Select
                message = ReadMessage(type)
            End While
        Catch ex As IOException
        Finally
            client.Close()
        End Try
    End Sub

    ' A message is the payload of the packets up to the one whose status says it is the last.
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFully(header) Then Return Nothing
            type = header(0)
            Dim payload((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadFully(payload) Then Return Nothing
            message.Write(payload, 0, payload.Length)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Function ReadFully(buffer As Byte()) As Boolean
        Dim read As Integer = 0
        While read < buffer.Length
            Dim n As Integer = stream.Read(buffer, read, buffer.Length - read)
            If n = 0 Then Return False
            read += n
        End While
        Return True
    End Function

    Private Sub Send(tokens As Byte())
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim length As Integer = Math.Min(PacketSize - 8, tokens.Length - offset)
            Dim last As Boolean = offset + length = tokens.Length
            Dim header As Byte() = {&H4, CByte(If(last, 1, 0)), CByte((length + 8) >> 8), CByte((length + 8) And &HFF), 0, 0, packetId, 0}
            stream.Write(header, 0, 8)
            stream.Write(tokens, offset, length)
            offset += length
            packetId = CByte((packetId + 1) And &HFF)
        Loop Until offset = tokens.Length
    End Sub

    ' Options VERSION, ENCRYPTION (not supported), INSTOPT and MARS; offsets and lengths are big-endian.
    Private Shared Function PreLoginAnswer() As Byte()
        ' The same answer goes back whatever the client's pre-login offered, whereas SQL Server
        ' answers from the client's request and its own settings.
        Return {&H0, 0, 21, 0, 6, &H1, 0, 27, 0, 1, &H2, 0, 28, 0, 1, &H4, 0, 29, 0, 1, &HFF,
                15, 0, &H7, &HD0, 0, 0, &H2, 0, 0}
    End Function

    Private Shared Function LoginAnswer() As Byte()
        Dim out As New MemoryStream
        Dim w As New BinaryWriter(out)
        EnvChange(w, 1, "AppliGartefen", "master")
        w.Write(CByte(&HE3)) : w.Write(CShort(8)) : w.Write(CByte(7)) : w.Write(CByte(5)) : w.Write(Collation) : w.Write(CByte(0))
        Dim name As Byte() = Encoding.Unicode.GetBytes("SQL Server stand-in")
        w.Write(CByte(&HAD)) : w.Write(CShort(10 + name.Length)) : w.Write(CByte(1))
        w.Write(New Byte() {&H74, 0, 0, &H4}) : w.Write(CByte(name.Length \ 2)) : w.Write(name)
        w.Write(New Byte() {15, 0, &H7, &HD0})
        EnvChange(w, 4, CStr(PacketSize), CStr(PacketSize))
        w.Write(Done(&HFD, 0, 0, 0))
        Return out.ToArray()
    End Function

    Private Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As String, oldValue As String)
        w.Write(CByte(&HE3)) : w.Write(CShort(3 + 2 * (newValue.Length + oldValue.Length))) : w.Write(type)
        BVarChar(w, newValue)
        BVarChar(w, oldValue)
    End Sub

    Private Shared Sub BVarChar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Shared Function Done(token As Byte, status As Short, command As Short, count As Long) As Byte()
        Dim out As New MemoryStream
        Dim w As New BinaryWriter(out)
        w.Write(token) : w.Write(status) : w.Write(command) : w.Write(count)
        Return out.ToArray()
    End Function

    ' A SQL batch holds the text after its headers; an RPC call of sp_executesql holds the text, the
    ' declarations and the values as parameters.
    Private Function RequestAnswer(message As Byte(), isRpc As Boolean) As Byte()
        Dim out As New MemoryStream
        Dim w As New BinaryWriter(out)
        Dim doneToken As Byte = CByte(If(isRpc, &HFE, &HFD))
        Dim statementDoneToken As Byte = CByte(If(isRpc, &HFF, &HFD))
        Try
            Dim pos As Integer = BitConverter.ToInt32(message, 0)
            Dim sql As String
            Dim parameters As New Dictionary(Of String, Object)
            If isRpc Then
                Dim values As New List(Of Object)
                Dim names As New List(Of String)
                If BitConverter.ToUInt16(message, pos) <> &HFFFF OrElse BitConverter.ToUInt16(message, pos + 2) <> 10 Then
                    Throw New NotSupportedException("Only sp_executesql is served.")
                End If
                pos += 6
                While pos < message.Length
                    names.Add(Encoding.Unicode.GetString(message, pos + 1, 2 * message(pos)))
                    pos += 1 + 2 * message(pos) + 1
                    values.Add(ReadValue(message, pos))
                End While
                sql = CStr(values(0))
                For i As Integer = 2 To values.Count - 1
                    parameters(names(i)) = values(i)
                Next
            Else
                sql = Encoding.Unicode.GetString(message, pos, message.Length - pos)
            End If
            Dim results As List(Of StatementResult) = db.Execute(sql, parameters)
            For i As Integer = 0 To results.Count - 1
                If results(i).IsResultSet Then WriteResultSet(w, results(i))
                Dim more As Boolean = isRpc OrElse i < results.Count - 1
                w.Write(Done(statementDoneToken, DoneCount Or If(more, DoneMore, 0S), CShort(If(results(i).IsResultSet, &HC1, 0)), results(i).Count))
            Next
            If isRpc Then
                w.Write(CByte(&H79)) : w.Write(0)
                w.Write(Done(doneToken, 0, &HE0, 0))
            ElseIf results.Count = 0 Then
                w.Write(Done(doneToken, 0, 0, 0))
            End If
        Catch ex As Exception
            out.SetLength(0)
            Dim text As Byte() = Encoding.Unicode.GetBytes(ex.Message)
            Dim server As Byte() = Encoding.Unicode.GetBytes("StandIn")
            w.Write(CByte(&HAA)) : w.Write(CShort(4 + 1 + 1 + 2 + text.Length + 1 + server.Length + 1 + 4))
            ' Every failure goes out as error 50000, state 1, severity 16, carrying the
            ' exception's message, whereas SQL Server sends each error's own number, state and
            ' severity.
            w.Write(50000) : w.Write(CByte(1)) : w.Write(CByte(16))
            w.Write(CShort(text.Length \ 2)) : w.Write(text)
            w.Write(CByte(server.Length \ 2)) : w.Write(server) : w.Write(CByte(0)) : w.Write(1)
            w.Write(Done(doneToken, DoneError, 0, 0))
        End Try
        Return out.ToArray()
    End Function

    ' A parameter's TYPE_INFO and value, for the types that SqlClient sends for this program's parameters.
    Private Shared Function ReadValue(m As Byte(), ByRef pos As Integer) As Object
        Dim type As Byte = m(pos)
        pos += 1
        Select Case type
            Case &H26, &H68, &H6D ' INTN, BITN, FLTN
                Dim length As Integer = m(pos + 1)
                pos += 2 + length
                If length = 0 Then Return DBNull.Value
                If type = &H68 Then Return m(pos - 1) <> 0
                If type = &H6D Then Return If(length = 4, CDbl(BitConverter.ToSingle(m, pos - 4)), BitConverter.ToDouble(m, pos - 8))
                Return CLng(LittleEndian(m, pos - length, length))
            Case &H28 ' DATEN
                Dim length As Integer = m(pos)
                pos += 1 + length
                If length = 0 Then Return DBNull.Value
                Return FirstDay.AddDays(LittleEndian(m, pos - 3, 3))
            Case &H29 ' TIMEN
                Dim scale As Integer = m(pos)
                Dim length As Integer = m(pos + 1)
                pos += 2 + length
                If length = 0 Then Return DBNull.Value
                Return New TimeSpan(LittleEndian(m, pos - length, length) * CLng(10 ^ (7 - scale)))
            Case &HE7 ' NVARCHAR
                Dim maxLength As Integer = BitConverter.ToUInt16(m, pos)
                pos += 7
                If maxLength <> &HFFFF Then
                    Dim length As Integer = BitConverter.ToUInt16(m, pos)
                    pos += 2
                    If length = &HFFFF Then Return DBNull.Value
                    pos += length
                    Return Encoding.Unicode.GetString(m, pos - length, length)
                End If
                pos += 8
                If BitConverter.ToUInt64(m, pos - 8) = UInt64.MaxValue Then Return DBNull.Value
                Dim text As New MemoryStream
                Dim chunk As Integer = BitConverter.ToInt32(m, pos)
                While chunk > 0
                    text.Write(m, pos + 4, chunk)
                    pos += 4 + chunk
                    chunk = BitConverter.ToInt32(m, pos)
                End While
                pos += 4
                Return Encoding.Unicode.GetString(text.ToArray())
        End Select
        Throw New NotSupportedException("TDS type 0x" & type.ToString("X2") & " is not served.")
    End Function

    Private Shared Function LittleEndian(m As Byte(), start As Integer, length As Integer) As Long
        Dim value As Long = 0
        For i As Integer = length - 1 To 0 Step -1
            value = (value << 8) Or m(start + i)
        Next
        Return value
    End Function

    ' COLMETADATA, then a ROW token a row, each value typed as its column.
    Private Shared Sub WriteResultSet(w As BinaryWriter, result As StatementResult)
        w.Write(CByte(&H81)) : w.Write(CShort(result.Names.Count))
        For c As Integer = 0 To result.Names.Count - 1
            w.Write(0) : w.Write(CShort(1))
            Select Case result.Types(c)
                Case "int" : w.Write(New Byte() {&H26, 4})
                Case "bit" : w.Write(New Byte() {&H68, 1})
                Case "float" : w.Write(New Byte() {&H6D, 8})
                Case "date" : w.Write(CByte(&H28))
                Case "time" : w.Write(New Byte() {&H29, 7})
                ' Every text column is described as nvarchar of 8000 bytes with one fixed
                ' collation, whatever its declared length, unlike SQL Server, which reports each
                ' column's own length and collation.
                Case Else : w.Write(CByte(&HE7)) : w.Write(CShort(8000)) : w.Write(Collation)
            End Select
            BVarChar(w, result.Names(c))
        Next
        For Each row As Object() In result.Rows
            w.Write(CByte(&HD1))
            For c As Integer = 0 To row.Length - 1
                Dim v As Object = row(c)
                If v Is DBNull.Value Then
                    If result.Types(c) = "nvarchar" Then w.Write(UShort.MaxValue) Else w.Write(CByte(0))
                    Continue For
                End If
                Select Case result.Types(c)
                    Case "int" : w.Write(CByte(4)) : w.Write(Convert.ToInt32(v))
                    Case "bit" : w.Write(CByte(1)) : w.Write(CByte(If(Convert.ToBoolean(v), 1, 0)))
                    Case "float" : w.Write(CByte(8)) : w.Write(Convert.ToDouble(v))
                    Case "date"
                        Dim day As Date = If(TypeOf v Is Date, CDate(v), Date.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture))
                        w.Write(CByte(3)) : w.Write(BitConverter.GetBytes((day.Date - FirstDay).Days), 0, 3)
                    Case "time"
                        w.Write(CByte(5)) : w.Write(BitConverter.GetBytes(TimeSpan.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture).Ticks), 0, 5)
                    Case Else
                        Dim text As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                        w.Write(CUShort(text.Length)) : w.Write(text)
                End Select
            Next
        Next
    End Sub
End Class
