' Part of the OleDb stand-in: maps OLE DB connection strings to SQLite files and the Jet SQL that RenleLor sends to SQLite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql
        ' Words, 'strings', "names", [names], #dates#, blanks, or any single character.
        Private Shared ReadOnly Tokens As New Regex("'(?:[^']|'')*'|""[^""]*""|\[[^\]]*\]|#[^#']*#|[\p{L}_][\p{L}\p{N}_]*|\s+|.", RegexOptions.Singleline)
        Private Shared ReadOnly Invariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        ' "CREATE TABLE x" without columns (GB_Datenbank.AddTable) gets this placeholder column; the next ALTER TABLE x ADD drops it.
        Private Const NoColumn As String = "JetNoColumn"

        ' Jet: the file named by Data Source, its "Jet OLEDB:Database Password" checked against the hash that the file keeps
        ' in MSysPassword (when it has one). The server providers (sqloledb, SQLNCLI, SQLNCLI10, OraOLEDB/MSDAORA, MS Remote)
        ' get one SQLite file per database name (Initial Catalog / Database; Data Source for Oracle and MS Remote) in ServerFolder;
        ' without a database name the connection is an empty in-memory database, enough for CREATE/DROP DATABASE.
        ' With create = True a new file is made (or an existing one opened) and the given password is stored in it.
        Friend Shared Function Connect(connectionString As String, Optional create As Boolean = False) As SqliteConnection
            Dim cs As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim jet = IsJet(cs)
            Dim path = FilePath(cs)
            If path Is Nothing Then
                path = ":memory:"
            ElseIf Not create AndAlso Not IO.File.Exists(path) Then
                Throw New OleDbException("Could not find file '" & path & "'.")
            End If
            Dim db As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path}.ConnectionString)
            Try
                db.Open()
                If Not jet Then Return db
                Dim password = Value(cs, "Jet OLEDB:Database Password")
                If create Then
                    Exec(db, "DROP TABLE IF EXISTS MSysPassword")
                    If password <> "" Then
                        Exec(db, "CREATE TABLE MSysPassword (Hash TEXT)")
                        Exec(db, "INSERT INTO MSysPassword VALUES (@p0)", Hash(password))
                    End If
                ElseIf CLng(Exec(db, "SELECT COUNT(*) FROM sqlite_master WHERE name='MSysPassword'")) > 0 AndAlso
                       CStr(Exec(db, "SELECT Hash FROM MSysPassword")) <> Hash(password) Then
                    Throw New OleDbException("Not a valid password.")
                End If
                Return db
            Catch ex As Exception
                db.Dispose()
                If TypeOf ex Is SqliteException Then Throw New OleDbException(ex.Message, ex)
                Throw
            End Try
        End Function

        ' The file a connection string names, or Nothing for a server connection without a database name.
        Friend Shared Function FilePath(cs As Common.DbConnectionStringBuilder) As String
            If IsJet(cs) Then Return Value(cs, "Data Source").Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim provider = Value(cs, "Provider").ToLowerInvariant()
            Dim name = If(provider.StartsWith("ora") OrElse provider = "msdaora" OrElse provider = "ms remote",
                          Value(cs, "Data Source"), Value(cs, "Initial Catalog") & Value(cs, "Database"))
            Return If(name = "", Nothing, ServerFile(name))
        End Function

        Friend Shared Function FilePath(connectionString As String) As String
            Return FilePath(New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString})
        End Function

        ' The database server stand-in's folder: the environment variable RENLELOR_DBSERVER_DIR names it,
        ' default <local application data>/RenleLor/DbServer.
        Friend Shared Function ServerFolder() As String
            Dim folder = Environment.GetEnvironmentVariable("RENLELOR_DBSERVER_DIR")
            If String.IsNullOrEmpty(folder) Then folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RenleLor", "DbServer")
            IO.Directory.CreateDirectory(folder)
            Return folder
        End Function

        Private Shared Function ServerFile(name As String) As String
            Return IO.Path.Combine(ServerFolder(), Regex.Replace(name.Trim(), "[\\/:*?""<>|]", "_") & ".db")
        End Function

        Friend Shared Function CreateOrDropDatabase(verb As String, name As String) As Integer
            Dim file = ServerFile(name)
            If verb.ToUpperInvariant() = "CREATE" Then
                If IO.File.Exists(file) Then Throw New OleDbException("Database '" & name & "' already exists.")
                IO.File.WriteAllBytes(file, New Byte() {})
            Else
                If Not IO.File.Exists(file) Then Throw New OleDbException("Cannot drop the database '" & name & "', because it does not exist.")
                IO.File.Delete(file)
            End If
            Return -1
        End Function

        Private Shared Function IsJet(cs As Common.DbConnectionStringBuilder) As Boolean
            Dim provider = Value(cs, "Provider")
            If provider = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            Return provider.StartsWith("Microsoft.Jet.", StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function Value(cs As Common.DbConnectionStringBuilder, key As String) As String
            Dim v As Object = Nothing
            Return If(cs.TryGetValue(key, v), CStr(v), "")
        End Function

        Private Shared Function Hash(password As String) As String
            Using sha = Security.Cryptography.SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(password)))
            End Using
        End Function

        Friend Shared Function Exec(db As SqliteConnection, sql As String, ParamArray values() As Object) As Object
            Using c = db.CreateCommand()
                c.CommandText = sql
                For i = 0 To values.Length - 1
                    c.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return c.ExecuteScalar()
            End Using
        End Function

        ' Dates go in as text that Mono.Data.Sqlite reads back as DateTime, like the #date# literals below.
        Friend Shared Function DbValue(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Invariant)
            Return v
        End Function

        ' Jet SQL as RenleLor writes it → SQLite: ? → @p0, @p1 ...; #m/d/yyyy hh:mm:ss AM# → 'yyyy-MM-dd HH:mm:ss';
        ' a & b → IFNULL(a,'') || IFNULL(b,'') (Jet's & treats Null as ""); DELETE * FROM → DELETE FROM;
        ' LIKE 'a[_]b[%]' (Jet's brackets take a wildcard literally) → LIKE 'a^_b^%' ESCAPE '^';
        ' in CREATE/ALTER TABLE: COUNTER/AUTOINCREMENT/IDENTITY(s,i) → INTEGER PRIMARY KEY AUTOINCREMENT (ALTER: INTEGER),
        ' text types compare case-insensitively as in Jet (COLLATE NOCASE). The other Jet type names (TEXT(n), MEMO, DOUBLE,
        ' DATETIME, OLEOBJECT, DECIMAL ...) stay: Mono.Data.Sqlite reads their values back as the matching .NET types.
        Friend Shared Function Translate(sql As String, ByRef parameterCount As Integer) As String
            Dim ddl = Regex.Match(sql, "^\s*(CREATE|ALTER)\s+TABLE\b", RegexOptions.IgnoreCase)
            If ddl.Success Then
                sql = Regex.Replace(sql, "^(\s*CREATE\s+TABLE\s+[^\s(;]+)\s*;?\s*$", "$1 (" & NoColumn & " INTEGER)", RegexOptions.IgnoreCase)
                sql = Regex.Replace(sql, "\b(COUNTER|AUTOINCREMENT|IDENTITY)\b(\s*\(\s*\d+\s*,\s*\d+\s*\))?",
                                    If(ddl.Groups(1).Value.ToUpperInvariant() = "CREATE", "INTEGER PRIMARY KEY AUTOINCREMENT", "INTEGER"), RegexOptions.IgnoreCase)
                sql = Regex.Replace(sql, "\b(N?VARCHAR2?|N?CHAR|N?TEXT|MEMO|LONGTEXT)\b(\s*\(\s*\w+\s*\))?", "$& COLLATE NOCASE", RegexOptions.IgnoreCase)
            End If
            Dim t = Tokens.Matches(sql).Cast(Of Match)().Select(Function(m) m.Value).ToList()
            Dim result As New Text.StringBuilder
            parameterCount = 0
            For i = 0 To t.Count - 1
                Dim s = t(i)
                If s = "?" Then
                    s = "@p" & parameterCount
                    parameterCount += 1
                ElseIf s.Length > 2 AndAlso s.StartsWith("#") AndAlso s.EndsWith("#") Then
                    s = "'" & Date.Parse(s.Trim("#"c), Invariant).ToString("yyyy-MM-dd HH:mm:ss", Invariant) & "'"
                ElseIf s = "&" Then
                    s = "||"
                ElseIf s.StartsWith("'") AndAlso s.Contains("[") AndAlso Neighbour(t, i, -1).ToUpperInvariant() = "LIKE" Then
                    s = Regex.Replace(s.Replace("^", "^^"), "\[(.)\]", Function(m) If("%_".Contains(m.Groups(1).Value), "^", "") & m.Groups(1).Value) & " ESCAPE '^'"
                ElseIf s = "*" AndAlso Neighbour(t, i, -1).ToUpperInvariant() = "DELETE" Then
                    s = ""
                ElseIf (Char.IsLetter(s(0)) OrElse s(0) = "["c) AndAlso (Neighbour(t, i, -1) = "&" OrElse Neighbour(t, i, 1) = "&") Then
                    s = "IFNULL(" & s & ",'')"
                End If
                result.Append(s)
            Next
            Return result.ToString()
        End Function

        ' After "ALTER TABLE x ADD ...", the placeholder column of an empty CREATE TABLE x goes.
        Friend Shared Sub AfterExecute(c As SqliteCommand)
            Dim m = Regex.Match(c.CommandText, "^\s*ALTER\s+TABLE\s+([^\s;]+)\s+ADD\b", RegexOptions.IgnoreCase)
            If Not m.Success OrElse CLng(Exec(c.Connection, "SELECT COUNT(*) FROM pragma_table_info(@p0) WHERE name='" & NoColumn & "'", m.Groups(1).Value.Trim("["c, "]"c))) = 0 Then Return
            Exec(c.Connection, "ALTER TABLE " & m.Groups(1).Value & " DROP COLUMN " & NoColumn)
        End Sub

        Private Shared Function Neighbour(t As List(Of String), i As Integer, direction As Integer) As String
            i += direction
            While i >= 0 AndAlso i < t.Count AndAlso t(i).Trim() = ""
                i += direction
            End While
            Return If(i >= 0 AndAlso i < t.Count, t(i), "")
        End Function
    End Class

End Namespace
