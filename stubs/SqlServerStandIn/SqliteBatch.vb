' Stand-in for SQL Server: runs a client's SQL batch on SQLite and writes the TDS result tokens;
' not the real server and not a T-SQL engine (only a few small T-SQL habits are rewritten).
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' One SQLite connection per client, to DATADIR/&lt;database&gt;.db, with an in-memory database attached
''' as "sys" whose table "databases" (name, database_id) is refilled from the *.db files whenever a
''' statement mentions "sys.". A batch is cut at ";" (outside quotes and comments); each statement
''' answers COLMETADATA + ROWs + DONE (SELECT), DONE with a count (INSERT/UPDATE/DELETE) or a plain DONE.
''' The first failing statement ends the batch with ERROR (class 16, SQLite's message) + DONE 0x02.
''' </summary>
Friend Class SqliteBatch
    Implements IDisposable

    Private Const Comparison As StringComparison = StringComparison.OrdinalIgnoreCase
    Private Const Ic As RegexOptions = RegexOptions.IgnoreCase
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, 0, &H34} ' Latin1_General, CI_AS
    Private ReadOnly _dataDir As String
    Private ReadOnly _connection As SqliteConnection

    Private Structure Piece
        Public Code As Boolean ' False: string literal or quoted name, kept as it is
        Public Text As String
    End Structure

    ''' <summary>Nothing when the database has no file ("master" is then an empty in-memory database).</summary>
    Public Shared Function Open(dataDir As String, database As String) As SqliteBatch
        Dim file As String = Nothing
        If database.IndexOfAny(New Char() {"/"c, "\"c}) < 0 AndAlso Not database.StartsWith(".") Then
            For Each candidate As String In Directory.GetFiles(dataDir, "*.db")
                If String.Equals(Path.GetFileNameWithoutExtension(candidate), database, Comparison) Then file = candidate
            Next
        End If
        If file Is Nothing Then
            If Not String.Equals(database, "master", Comparison) Then Return Nothing
            file = ":memory:"
        End If
        Return New SqliteBatch(dataDir, file)
    End Function

    Private Sub New(dataDir As String, file As String)
        _dataDir = dataDir
        Dim settings As New SqliteConnectionStringBuilder()
        settings.DataSource = file
        settings.Version = 3
        _connection = New SqliteConnection(settings.ToString())
        _connection.Open()
        Execute("PRAGMA busy_timeout = 10000")
        Execute("ATTACH DATABASE ':memory:' AS sys")
        Execute("CREATE TABLE sys.databases (name TEXT, database_id INTEGER)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _connection.Dispose()
    End Sub

    Private Sub Execute(sql As String, ParamArray values As Object())
        Using command As New SqliteCommand(sql, _connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub RefreshSys()
        Dim names As New List(Of String) From {"master"}
        For Each file As String In Directory.GetFiles(_dataDir, "*.db")
            Dim name As String = Path.GetFileNameWithoutExtension(file)
            If Not names.Exists(Function(n) String.Equals(n, name, Comparison)) Then names.Add(name)
        Next
        names.Sort(1, names.Count - 1, StringComparer.OrdinalIgnoreCase)
        Execute("DELETE FROM sys.databases")
        For i As Integer = 0 To names.Count - 1
            Execute("INSERT INTO sys.databases (name, database_id) VALUES (@p0, @p1)", names(i), i + 1)
        Next
    End Sub

    ''' <summary>Runs a batch; returns the whole reply token stream.</summary>
    Public Function Run(batch As String) As Byte()
        Dim reply As New MemoryStream()
        Dim list As List(Of List(Of Piece)) = Statements(batch)
        If list.Count = 0 Then Tokens.Done(reply, 0, 0, 0)
        For i As Integer = 0 To list.Count - 1
            Dim more As Integer = If(i < list.Count - 1, 1, 0)
            Try
                RunStatement(reply, Translate(list(i)), more)
            Catch ex As Exception
                Dim message As String = Regex.Replace(ex.Message, "^SQLite error\s*", "").Replace(vbCrLf, " ").Replace(vbLf, " ").Trim()
                Tokens.ErrorToken(reply, ErrorNumber(message), 16, message)
                Tokens.Done(reply, 2, 0, 0)
                ' The whole batch stops at the first failing statement, whereas SQL Server, for
                ' many run-time errors of class 16, ends only that statement and runs the rest of
                ' the batch.
                Exit For
            End Try
        Next
        Return reply.ToArray()
    End Function

    ''' <summary>A rough SQL Server error number for SQLite's message, so SqlException.Number means something.</summary>
    Private Shared Function ErrorNumber(message As String) As Integer
        ' Every error gets class 16, and any message not matched here gets 50000, while SQL Server
        ' reports its own number and class for each error.
        If message.Contains("no such table") Then Return 208
        If message.Contains("no such column") Then Return 207
        If message.Contains("syntax error") Then Return 102
        If message.Contains("already exists") Then Return 2714
        If message.Contains("UNIQUE constraint") Then Return 2627
        Return 50000
    End Function

    Private Sub RunStatement(reply As MemoryStream, sql As String, more As Integer)
        Dim verb As String = Regex.Match(sql, "^\s*(\w+)").Groups(1).Value.ToUpperInvariant()
        ' USE switches no database and sends no ENVCHANGE, and PRINT sends no INFO message, unlike
        ' SQL Server; each just gets a DONE.
        If verb = "SET" OrElse verb = "USE" OrElse verb = "PRINT" Then ' session settings: nothing to do in SQLite
            Tokens.Done(reply, more, 0, 0)
            Return
        End If
        If sql.IndexOf("sys.", Comparison) >= 0 Then RefreshSys()
        Dim changed As Integer
        Using command As New SqliteCommand(sql, _connection)
            Using reader As SqliteDataReader = command.ExecuteReader()
                If reader.FieldCount > 0 Then
                    WriteRows(reply, reader, more)
                    Return
                End If
                changed = reader.RecordsAffected
            End Using
        End Using
        Select Case verb
            Case "INSERT", "REPLACE", "WITH" : Tokens.Done(reply, more Or &H10, &HC3, changed)
            Case "DELETE" : Tokens.Done(reply, more Or &H10, &HC4, changed)
            Case "UPDATE" : Tokens.Done(reply, more Or &H10, &HC5, changed)
            Case Else : Tokens.Done(reply, more, 0, 0) ' DDL and the like: no count
        End Select
    End Sub

    ' Column kinds: b bit, i bigint, f float, d datetime, s nvarchar.
    Private Shared Function KindOf(value As Object) As Char
        If TypeOf value Is Boolean Then Return "b"c
        If TypeOf value Is Long OrElse TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Byte Then Return "i"c
        If TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then Return "f"c
        If TypeOf value Is DateTime Then Return "d"c
        Return "s"c
    End Function

    Private Shared Function Merge(a As Char, b As Char) As Char
        If a = ChrW(0) OrElse a = b Then Return b
        If "bif".IndexOf(a) >= 0 AndAlso "bif".IndexOf(b) >= 0 Then Return If(a = "f"c OrElse b = "f"c, "f"c, "i"c)
        Return "s"c
    End Function

    Private Shared Function ValueOf(reader As SqliteDataReader, column As Integer) As Object
        If reader.IsDBNull(column) Then Return Nothing
        Try
            Return reader.GetValue(column)
        Catch ex As FormatException ' e.g. text in a column declared DATETIME
            Return reader.GetString(column)
        End Try
    End Function

    Private Shared Sub WriteRows(reply As MemoryStream, reader As SqliteDataReader, more As Integer)
        Dim count As Integer = reader.FieldCount
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim row(count - 1) As Object
            For c As Integer = 0 To count - 1
                row(c) = ValueOf(reader, c)
            Next
            rows.Add(row)
        End While
        ' Column types come from the values read, not from the declared types SQL Server would
        ' report: a column holding 1 and 2.5 goes out as float, and one holding 1 and 'a' goes out
        ' as nvarchar.
        Dim kinds(count - 1) As Char
        For c As Integer = 0 To count - 1
            For Each row As Object() In rows
                If row(c) IsNot Nothing Then kinds(c) = Merge(kinds(c), KindOf(row(c)))
            Next
            If kinds(c) = ChrW(0) Then ' no values: go by the declared type
                Try
                    Dim declared As Type = reader.GetFieldType(c)
                    kinds(c) = KindOf(If(declared Is GetType(String), "", Activator.CreateInstance(declared)))
                Catch ex As Exception
                    kinds(c) = "s"c
                End Try
            End If
        Next

        reply.WriteByte(&H81) ' COLMETADATA
        Tokens.U16(reply, count)
        For c As Integer = 0 To count - 1
            Tokens.Bytes(reply, BitConverter.GetBytes(0)) ' user type
            Tokens.U16(reply, 1) ' nullable
            Select Case kinds(c)
                ' Every text column is announced as nvarchar(4000) with one fixed collation,
                ' whatever its length or collation in the table, unlike SQL Server, which reports
                ' each column's own.
                Case "s"c : reply.WriteByte(&HE7) : Tokens.U16(reply, 8000) : Tokens.Bytes(reply, Collation)
                Case "i"c : reply.WriteByte(&H26) : reply.WriteByte(8)
                Case "f"c : reply.WriteByte(&H6D) : reply.WriteByte(8)
                Case "b"c : reply.WriteByte(&H68) : reply.WriteByte(1)
                Case "d"c : reply.WriteByte(&H6F) : reply.WriteByte(8)
            End Select
            Dim name As String = reader.GetName(c)
            Tokens.BVarchar(reply, If(name.Length > 128, name.Substring(0, 128), name))
        Next
        For Each row As Object() In rows
            reply.WriteByte(&HD1) ' ROW
            For c As Integer = 0 To count - 1
                WriteValue(reply, kinds(c), row(c))
            Next
        Next
        Tokens.Done(reply, more Or &H10, &HC1, rows.Count)
    End Sub

    Private Shared Sub WriteValue(reply As MemoryStream, kind As Char, value As Object)
        If value Is Nothing Then
            If kind = "s"c Then Tokens.U16(reply, &HFFFF) Else reply.WriteByte(0)
            Return
        End If
        Select Case kind
            Case "s"c
                Dim text As String
                If TypeOf value Is DateTime Then
                    text = CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
                ElseIf TypeOf value Is Byte() Then
                    text = BitConverter.ToString(CType(value, Byte())).Replace("-", "")
                Else
                    text = Convert.ToString(value, CultureInfo.InvariantCulture)
                End If
                Dim data As Byte() = Encoding.Unicode.GetBytes(If(text.Length > 32000, text.Substring(0, 32000), text))
                Tokens.U16(reply, data.Length)
                Tokens.Bytes(reply, data)
            Case "i"c
                reply.WriteByte(8) : Tokens.Bytes(reply, BitConverter.GetBytes(Convert.ToInt64(value, CultureInfo.InvariantCulture)))
            Case "f"c
                reply.WriteByte(8) : Tokens.Bytes(reply, BitConverter.GetBytes(Convert.ToDouble(value, CultureInfo.InvariantCulture)))
            Case "b"c
                reply.WriteByte(1) : reply.WriteByte(If(Convert.ToBoolean(value, CultureInfo.InvariantCulture), CByte(1), CByte(0)))
            Case "d"c ' DATETIME: days since 1900-01-01, then 1/300 s since midnight
                Dim moment As DateTime = CDate(value)
                Dim days As Integer = CInt((moment.Date - New DateTime(1900, 1, 1)).TotalDays)
                reply.WriteByte(8)
                Tokens.Bytes(reply, BitConverter.GetBytes(days))
                Tokens.Bytes(reply, BitConverter.GetBytes(CUInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3))))
        End Select
    End Sub

    ''' <summary>
    ''' Cuts a batch into statements at ";" outside quotes ('...', "...", [...]) and comments; comments
    ''' become a space. Code pieces and quoted pieces stay apart so rewriting never touches literals.
    ''' </summary>
    Private Shared Function Statements(sql As String) As List(Of List(Of Piece))
        Dim result As New List(Of List(Of Piece))
        Dim current As New List(Of Piece)
        Dim addCode As Action(Of String) =
            Sub(text As String)
                Dim parts As String() = text.Split(";"c)
                For p As Integer = 0 To parts.Length - 1
                    If p > 0 Then
                        result.Add(current)
                        current = New List(Of Piece)
                    End If
                    If current.Count > 0 AndAlso current(current.Count - 1).Code Then
                        current(current.Count - 1) = New Piece With {.Code = True, .Text = current(current.Count - 1).Text & parts(p)}
                    Else
                        current.Add(New Piece With {.Code = True, .Text = parts(p)})
                    End If
                Next
            End Sub
        Dim start As Integer = 0
        Dim i As Integer = 0
        While i < sql.Length
            Dim c As Char = sql(i)
            Dim following As Char = If(i + 1 < sql.Length, sql(i + 1), ChrW(0))
            Dim stopAt As Integer = -1
            Dim comment As Boolean = False
            If c = "'"c OrElse c = """"c OrElse c = "["c Then
                Dim close As Char = If(c = "["c, "]"c, c)
                Dim j As Integer = i + 1
                While j < sql.Length
                    If sql(j) = close Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                            j += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    j += 1
                End While
                stopAt = Math.Min(j + 1, sql.Length)
            ElseIf c = "-"c AndAlso following = "-"c Then
                Dim j As Integer = sql.IndexOf(ChrW(10), i)
                stopAt = If(j < 0, sql.Length, j)
                comment = True
            ElseIf c = "/"c AndAlso following = "*"c Then
                Dim j As Integer = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                stopAt = If(j < 0, sql.Length, j + 2)
                comment = True
            End If
            If stopAt < 0 Then
                i += 1
                Continue While
            End If
            addCode(sql.Substring(start, i - start))
            If comment Then
                addCode(" ")
            Else
                current.Add(New Piece With {.Code = False, .Text = sql.Substring(i, stopAt - i)})
            End If
            i = stopAt
            start = i
        End While
        addCode(sql.Substring(start))
        result.Add(current)
        result.RemoveAll(Function(s) s.TrueForAll(Function(p) p.Code AndAlso p.Text.Trim() = ""))
        Return result
    End Function

    ''' <summary>
    ''' The few T-SQL habits rewritten for SQLite (code pieces only): N'...' to '...', dbo. and [dbo].
    ''' dropped, GETDATE(), ISNULL(, LEN(, (MAX) in type names, and SELECT [DISTINCT] TOP n to LIMIT n.
    ''' </summary>
    Private Shared Function Translate(pieces As List(Of Piece)) As String
        Dim sql As New StringBuilder()
        Dim limit As String = Nothing
        Dim dropDot As Boolean = False
        For k As Integer = 0 To pieces.Count - 1
            Dim text As String = pieces(k).Text
            Dim nextIsString As Boolean = k + 1 < pieces.Count AndAlso pieces(k + 1).Text.StartsWith("'")
            If Not pieces(k).Code Then
                dropDot = String.Equals(text, "[dbo]", Comparison) AndAlso k + 1 < pieces.Count AndAlso pieces(k + 1).Text.StartsWith(".")
                If Not dropDot Then sql.Append(text)
                Continue For
            End If
            If dropDot Then text = text.Substring(1)
            dropDot = False
            If nextIsString Then text = Regex.Replace(text, "(?<![\w@#$])N$", "", Ic)
            text = Regex.Replace(text, "\bdbo\.", "", Ic)
            text = Regex.Replace(text, "\bGETDATE\s*\(\s*\)", "datetime('now','localtime')", Ic)
            text = Regex.Replace(text, "\bISNULL\s*\(", "IFNULL(", Ic)
            text = Regex.Replace(text, "\bLEN\s*\(", "LENGTH(", Ic)
            text = Regex.Replace(text, "\(\s*MAX\s*\)", "", Ic)
            If sql.ToString().Trim() = "" Then
                Dim top As Match = Regex.Match(text, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?", Ic)
                If top.Success Then
                    limit = top.Groups(2).Value
                    text = "SELECT " & top.Groups(1).Value & " " & text.Substring(top.Length)
                End If
            End If
            sql.Append(text)
        Next
        If limit IsNot Nothing Then sql.Append(" LIMIT " & limit)
        Return sql.ToString()
    End Function
End Class
