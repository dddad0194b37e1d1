' Stand-in for the host's database layer: the SQL that the screens give goes to MariaDB as given; a
' statement that is a procedure name with arguments runs as a CALL. The connection and the session
' values (bpes) come from the one setting SL_SESSION, "<connection string>|Key=Value;...".
Imports MySqlConnector

Namespace Solomon.Kernel

    Public Class SessionValues
        Public UserId As String = "SYSADMIN"
        Public CpnyID As String = "NA10"
        Public ScrnNbr As String = ""
        Public DBName As String = ""
        Public BaseCuryID As String = "USD"
    End Class

    Public Module Db
        Public ConnectionString As String = "Server=127.0.0.1;Port=3306;Database=nationalaccounts;User ID=na;Password=na;AllowUserVariables=true;SslMode=None"
        Private conn As MySqlConnection
        Private ReadOnly sqlWords As String() = {"SELECT", "INSERT", "UPDATE", "DELETE", "CALL", "SET", "WITH", "REPLACE", "CREATE", "DROP", "ALTER", "TRUNCATE", "SHOW", "BEGIN", "COMMIT", "ROLLBACK"}

        Friend Sub LoadSession()
            Dim parts As String() = If(Environment.GetEnvironmentVariable("SL_SESSION"), "").Split("|"c)
            If parts(0).Trim() <> "" Then ConnectionString = parts(0)
            ' The database that the screen works in is the connection's: DBName has no key of its own.
            bpes.DBName = New MySqlConnectionStringBuilder(ConnectionString).Database
            If parts.Length < 2 Then Return
            For Each pair As String In parts(1).Split(";"c)
                Dim kv As String() = pair.Split(New Char() {"="c}, 2)
                If kv.Length <> 2 Then Continue For
                Dim f = GetType(SessionValues).GetField(kv(0).Trim(), Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If f IsNot Nothing AndAlso f.Name <> "DBName" Then f.SetValue(bpes, kv(1).Trim())
            Next
        End Sub

        Public ReadOnly Property Connection As MySqlConnection
            Get
                If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then
                    conn = New MySqlConnection(ConnectionString)
                    conn.Open()
                End If
                Return conn
            End Get
        End Property

        ''' <summary>Turns "ProcName arg, arg" (or "ProcName arg arg") into "CALL ProcName(arg, arg)"; other SQL is left as given.</summary>
        Public Function Translate(ByVal sqlText As String) As String
            Dim s As String = sqlText.Trim()
            Dim m = Text.RegularExpressions.Regex.Match(s, "^([A-Za-z_][A-Za-z0-9_]*)(\s+(.*))?$", Text.RegularExpressions.RegexOptions.Singleline)
            If Not m.Success OrElse Array.IndexOf(sqlWords, m.Groups(1).Value.ToUpperInvariant()) >= 0 Then Return s
            ' The arguments are the quoted strings and other words, with or without commas between them
            ' (SParm(a) & SParm(b) gives " 'a'  'b' ").
            Dim args = Text.RegularExpressions.Regex.Matches(m.Groups(3).Value, "'(?:[^']|'')*'|[^\s,']+").Cast(Of Text.RegularExpressions.Match)().Select(Function(a) a.Value)
            Return "CALL " & m.Groups(1).Value & "(" & String.Join(", ", args) & ")"
        End Function

        Public Function Command(ByVal sqlText As String) As MySqlCommand
            Return New MySqlCommand(Translate(sqlText), Connection)
        End Function

        ''' <summary>Runs a query and returns its rows, each a column-name to value map.</summary>
        Public Function Query(ByVal sqlText As String) As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            Dim schema As DataTable = Nothing
            Using cmd = Command(sqlText), r = cmd.ExecuteReader()
                Do
                    While r.Read()
                        Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        For i As Integer = 0 To r.FieldCount - 1
                            If Not row.ContainsKey(r.GetName(i)) Then
                                row(r.GetName(i)) = r.GetValue(i)
                            Else ' a column that a joined table repeats is kept as table.column too
                                schema = If(schema, r.GetSchemaTable())
                                row(CStr(schema.Rows(i)("BaseTableName")) & "." & r.GetName(i)) = r.GetValue(i)
                            End If
                        Next
                        rows.Add(row)
                    End While
                Loop While rows.Count = 0 AndAlso r.NextResult()
            End Using
            Return rows
        End Function

        ''' <summary>Fills a record from a row: each column goes to the property of its name, or X_Renamed for X.</summary>
        Public Sub Fill(ByVal buffer As SolomonDataObject, ByVal row As Dictionary(Of String, Object))
            If buffer Is Nothing Then Return
            For Each kv In row
                Dim f As FieldLayout = If(buffer.Field(kv.Key), buffer.Field(kv.Key & "_Renamed"))
                If f IsNot Nothing AndAlso f.Count = 1 Then buffer.SetField(f.Name, kv.Value)
            Next
        End Sub

        Private ReadOnly tableColumns As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly tableKeys As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

        Private Sub LoadTable(ByVal table As String)
            If tableColumns.ContainsKey(table) Then Return
            Dim cols As New List(Of String), keys As New List(Of String)
            Using cmd As New MySqlCommand("SELECT COLUMN_NAME, COLUMN_KEY FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(@t) ORDER BY ORDINAL_POSITION", Connection)
                cmd.Parameters.AddWithValue("@t", table)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        cols.Add(r.GetString(0))
                        If r.GetString(1) = "PRI" Then keys.Add(r.GetString(0))
                    End While
                End Using
            End Using
            tableColumns(table) = cols
            tableKeys(table) = keys
        End Sub

        Private Function ColumnValue(ByVal buffer As SolomonDataObject, ByVal column As String) As Object
            Dim f As FieldLayout = If(buffer.Field(column), buffer.Field(column & "_Renamed"))
            If f Is Nothing Then Return Nothing
            Dim v As Object = buffer.GetField(f.Name)
            If TypeOf v Is Date AndAlso CDate(v) < NULLDATE Then v = NULLDATE
            ' A record's string holds its StringSize characters, as the host's fixed-length buffer does.
            If TypeOf v Is String AndAlso f.StringSize > 0 AndAlso CStr(v).Length > f.StringSize Then v = CStr(v).Substring(0, f.StringSize)
            Return v
        End Function

        ''' <summary>Writes a record to a table: inserted, or updated where its primary key is there.</summary>
        Public Sub WriteRecord(ByVal table As String, ParamArray buffers As SolomonDataObject())
            LoadTable(table)
            If tableColumns(table).Count = 0 Then Return ' no such table: a level with nothing to store
            Dim names As New List(Of String), cmd As New MySqlCommand("", Connection)
            For Each c As String In tableColumns(table)
                For Each b In buffers
                    If b Is Nothing Then Continue For
                    Dim v As Object = ColumnValue(b, c)
                    If v Is Nothing Then Continue For
                    names.Add(c)
                    cmd.Parameters.AddWithValue("@p" & names.Count, v)
                    Exit For
                Next
            Next
            Dim sets = names.Select(Function(n, i) "`" & n & "` = @p" & (i + 1))
            cmd.CommandText = "INSERT INTO `" & table & "` (" & String.Join(", ", names.Select(Function(n) "`" & n & "`")) & ") VALUES (" &
                String.Join(", ", names.Select(Function(n, i) "@p" & (i + 1))) & ") ON DUPLICATE KEY UPDATE " & String.Join(", ", sets)
            cmd.ExecuteNonQuery()
        End Sub

        ''' <summary>Deletes a record from a table by its primary key.</summary>
        Public Sub DeleteRecord(ByVal table As String, ParamArray buffers As SolomonDataObject())
            LoadTable(table)
            If tableColumns(table).Count = 0 Then Return
            Dim cmd As New MySqlCommand("", Connection), conds As New List(Of String)
            For Each k As String In tableKeys(table)
                Dim v As Object = buffers.Where(Function(b) b IsNot Nothing).Select(Function(b) ColumnValue(b, k)).FirstOrDefault(Function(x) x IsNot Nothing)
                conds.Add("`" & k & "` = @k" & conds.Count)
                cmd.Parameters.AddWithValue("@k" & (conds.Count - 1), v)
            Next
            If conds.Count = 0 Then Return
            cmd.CommandText = "DELETE FROM `" & table & "` WHERE " & String.Join(" AND ", conds)
            cmd.ExecuteNonQuery()
        End Sub
    End Module

End Namespace
