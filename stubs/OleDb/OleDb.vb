' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which can't be had under Mono.
' Only the members the program calls. The work is handed on to SQLite through Mono.Data.Sqlite, after the Jet SQL the
' program uses is translated (OleDbCommand.Translate). Opening a database file that does not exist yet builds it first
' from the SQL script of the same name with extension .sql in the program folder (the install step).
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Db As Mono.Data.Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Db Is Nothing, ConnectionState.Closed, Db.State)
            End Get
        End Property

        Public Sub Open()
            Dim file As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().ToLowerInvariant() = "data source" Then file = kv(1).Trim()
            Next
            If IO.Path.DirectorySeparatorChar <> "\"c Then file = file.Replace("\", "/")
            Dim install As Boolean = Not IO.File.Exists(file)
            If install Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(file)))
            Db = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            Db.Open()
            If Not install Then Exit Sub
            Try
                Dim script As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
                                                                          IO.Path.GetFileNameWithoutExtension(file) & ".sql"))
                Using tr As Mono.Data.Sqlite.SqliteTransaction = Db.BeginTransaction(),
                      cmd As New Mono.Data.Sqlite.SqliteCommand(script, Db, tr)
                    cmd.ExecuteNonQuery()
                    tr.Commit()
                End Using
            Catch
                ' A half-built file would pass for a database on the next start.
                Db.Close()
                IO.File.Delete(file)
                Throw
            End Try
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of Object)

        ' OLE DB binds ? placeholders by position; the name is not used.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' The rows are read at once and the SQLite statement is finished: the program writes while its readers are open,
        ' at times into the table being read (frmexam save_dragtype2ans: DragNDrop), and an open SQLite statement would see those writes.
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite(), rd As Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                Return New OleDbDataReader(rd)
            End Using
        End Function

        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(Translate(CommandText), Connection.Db)
            For i As Integer = 0 To Parameters.Count - 1
                cmd.Parameters.AddWithValue("@p" & i, Parameters(i))
            Next
            Return cmd
        End Function

        ' Jet SQL as the program writes it, made SQLite's: DELETE * -> DELETE; Yes/No/True/False -> 1/0; a bare Index
        ' column -> [Index]; a number glued to a word (QID=5and) gets its space; ? -> @p0, @p1, ... in order.
        ' Text in quotes and names in brackets stay as they are.
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim sb As New Text.StringBuilder()
            Dim i As Integer = 0
            Dim n As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c OrElse c = "["c Then
                    j = sql.IndexOf(If(c = "["c, "]"c, "'"c), i + 1) + 1
                    If j = 0 Then j = sql.Length
                    sb.Append(sql, i, j - i)
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    Select Case word.ToLowerInvariant()
                        Case "yes", "true" : word = "1"
                        Case "no", "false" : word = "0"
                        Case "index" : word = "[" & word & "]"
                        Case "delete"
                            Dim k As Integer = j
                            While k < sql.Length AndAlso sql(k) = " "c
                                k += 1
                            End While
                            If k < sql.Length AndAlso sql(k) = "*"c Then j = k + 1
                    End Select
                    sb.Append(word)
                ElseIf Char.IsDigit(c) Then
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    sb.Append(sql, i, j - i)
                    If j < sql.Length AndAlso Char.IsLetter(sql(j)) Then sb.Append(" "c)
                ElseIf c = "?"c Then
                    sb.Append("@p").Append(n)
                    n += 1
                Else
                    sb.Append(c)
                End If
                i = j
            End While
            Return sb.ToString()
        End Function
    End Class

    ' Holds the rows of a finished query; Read steps through them.
    Public Class OleDbDataReader
        Private ReadOnly names As New Collections.Generic.List(Of String)
        Private ReadOnly rows As New Collections.Generic.List(Of Object())
        Private pos As Integer = -1

        Friend Sub New(ByVal rd As Mono.Data.Sqlite.SqliteDataReader)
            For i As Integer = 0 To rd.FieldCount - 1
                names.Add(rd.GetName(i))
            Next
            While rd.Read()
                Dim row(rd.FieldCount - 1) As Object
                rd.GetValues(row)
                rows.Add(row)
            End While
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            pos += 1
            Return pos < rows.Count
        End Function

        ' A column by position or by name (names compare without case, as Jet's do).
        Default Public ReadOnly Property Item(ByVal column As Object) As Object
            Get
                Dim name As String = TryCast(column, String)
                If name IsNot Nothing Then column = names.FindIndex(Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
                Return rows(pos)(CInt(column))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As Mono.Data.Sqlite.SqliteCommand = SelectCommand.ToSqlite(), da As New Mono.Data.Sqlite.SqliteDataAdapter(cmd)
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using cmd As Mono.Data.Sqlite.SqliteCommand = SelectCommand.ToSqlite(), da As New Mono.Data.Sqlite.SqliteDataAdapter(cmd)
                Return da.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
