' STAND-IN for Microsoft SQL Server, for running and testing AppliGARTEFEN on this machine, where no SQL Server
' can be had. It listens on 127.0.0.1 and speaks the part of the TDS protocol (MS-TDS, version 7.4) that Mono's
' System.Data.SqlClient uses with this program: pre-login without encryption, any SQL login, SQL batches and
' parameterized commands (RPC calls of sp_executesql). Each statement runs in SQLite (Mono.Data.Sqlite) on a
' database file that it creates from src/AppliGartefen.sql when the file doesn't exist.
' Usage: mono SqlServerStandIn.exe <port> <database file> <schema file>
Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 14330)
        Dim db As New Database(If(args.Length > 1, args(1), "AppliGartefen.db"), If(args.Length > 2, args(2), "AppliGartefen.sql"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in: 127.0.0.1," & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, db)
            Dim worker As New Thread(AddressOf session.Run)
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub
End Module

' What one statement gave: a result set (column names, TDS types, rows) or a count of rows changed.
Public Class StatementResult
    Public IsResultSet As Boolean
    Public Names As New List(Of String)
    Public Types As New List(Of String)
    Public Rows As New List(Of Object())
    Public Count As Integer
End Class

' The SQLite side: T-SQL translated as far as this program's own SQL needs, then run statement by statement.
Public Class Database
    Private ReadOnly connection As SqliteConnection
    Private Shared ReadOnly Translations As String(,) = {
        {"\bINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+NOT\s+NULL\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY"},
        {"\(\s*MAX\s*\)", ""},
        {"\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()"},
        {"\bTRUNCATE\s+TABLE\b", "DELETE FROM"},
        {"\bAVG\s*\(([^()]*)\)", "CAST(AVG($1) AS INTEGER)"}}

    Public Sub New(file As String, schema As String)
        Dim isNew As Boolean = Not IO.File.Exists(file)
        connection = New SqliteConnection("Data Source=" & file)
        connection.Open()
        If isNew Then Execute(IO.File.ReadAllText(schema), New Dictionary(Of String, Object))
    End Sub

    Public Function Execute(sql As String, parameters As Dictionary(Of String, Object)) As List(Of StatementResult)
        For i As Integer = 0 To Translations.GetLength(0) - 1
            sql = Regex.Replace(sql, Translations(i, 0), Translations(i, 1), RegexOptions.IgnoreCase)
        Next
        Dim results As New List(Of StatementResult)
        SyncLock connection
            For Each statement As String In SplitStatements(sql)
                Using command As New SqliteCommand(statement, connection)
                    For Each p In parameters
                        command.Parameters.Add(New SqliteParameter(p.Key, ToSqlite(p.Value)))
                    Next
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        Dim result As New StatementResult
                        If reader.FieldCount = 0 Then
                            result.Count = reader.RecordsAffected
                        Else
                            result.IsResultSet = True
                            While reader.Read()
                                Dim row(reader.FieldCount - 1) As Object
                                reader.GetValues(row)
                                result.Rows.Add(row)
                            End While
                            For c As Integer = 0 To reader.FieldCount - 1
                                result.Names.Add(reader.GetName(c))
                                result.Types.Add(TdsType(reader.GetDataTypeName(c), result.Rows, c))
                            Next
                            result.Count = result.Rows.Count
                        End If
                        results.Add(result)
                    End Using
                End Using
            Next
        End SyncLock
        Return results
    End Function

    ' Dates and times are kept as ISO text, bits as 0 and 1.
    Private Shared Function ToSqlite(value As Object) As Object
        If TypeOf value Is Date Then Return CDate(value).ToString("yyyy-MM-dd")
        If TypeOf value Is TimeSpan Then Return CType(value, TimeSpan).ToString("c")
        If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
        Return value
    End Function

    ' The type that a column's declaration names, or for an expression the type of its values.
    Private Shared Function TdsType(declared As String, rows As List(Of Object()), column As Integer) As String
        Dim d As String = If(declared, "").ToUpperInvariant()
        If d.StartsWith("BIT") Then Return "bit"
        If d.StartsWith("INT") Then Return "int"
        If d.StartsWith("DATE") AndAlso Not d.StartsWith("DATETIME") Then Return "date"
        If d.StartsWith("TIME") Then Return "time"
        If d.Contains("CHAR") OrElse d.StartsWith("TEXT") Then Return "nvarchar"
        For Each row In rows
            If TypeOf row(column) Is String Then Return "nvarchar"
            If TypeOf row(column) Is Double Then Return "float"
        Next
        Return "int"
    End Function

    Private Shared Function SplitStatements(sql As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim current As New StringBuilder
        Dim closing As Char = Nothing
        For Each ch As Char In sql
            If closing <> Nothing Then
                If ch = closing Then closing = Nothing
            ElseIf ch = "'"c Then
                closing = "'"c
            ElseIf ch = "["c Then
                closing = "]"c
            ElseIf ch = ";"c Then
                statements.Add(current.ToString())
                current.Clear()
                Continue For
            End If
            current.Append(ch)
        Next
        statements.Add(current.ToString())
        statements.RemoveAll(Function(s) s.Trim() = "")
        Return statements
    End Function
End Class
