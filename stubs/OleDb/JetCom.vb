' Stand-ins for the COM libraries ADOX (Catalog.Create), JRO (JetEngine.CompactDatabase) and SQL-DMO (SQLServer): only the members RenleLor uses, over the OleDb stand-in's SQLite files.
Imports System.Data.OleDb

Namespace Global.ADOX

    ' Found by CreateObject("ADOX.Catalog").
    <Runtime.InteropServices.ProgId("ADOX.Catalog")>
    Public Class Catalog
        ' Makes an empty database file, keeping the connection string's Jet database password.
        Public Sub Create(ConnectString As String)
            If IO.File.Exists(JetSql.FilePath(ConnectString)) Then Throw New OleDbException("Database already exists.")
            JetSql.Connect(ConnectString, True).Dispose()
        End Sub
    End Class

End Namespace

Namespace Global.JRO

    Public Class JetEngine
        ' Copies the source database, compacted, into the new destination file (SQLite VACUUM INTO). The copy keeps the
        ' source's password: RenleLor passes the same one for both, and its placeholders for it differ between callers.
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim target = JetSql.FilePath(Destconnection)
            Using db = JetSql.Connect(SourceConnection)
                Try
                    JetSql.Exec(db, "VACUUM INTO @p0", target)
                Catch ex As Mono.Data.Sqlite.SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Sub
    End Class

End Namespace

Namespace Global.SQLDMO

    Public Class SQLServer
        Public Property LoginSecure As Boolean
        Public ReadOnly Property Databases As New ArrayList

        ' Lists the databases that the server stand-in's folder holds (see JetSql.ServerFolder); server and login are not checked.
        Public Sub Connect(Optional ServerName As String = "", Optional Login As String = "", Optional Password As String = "")
            Databases.Clear()
            For Each file In IO.Directory.GetFiles(JetSql.ServerFolder(), "*.db")
                Databases.Add(New Database With {.Name = IO.Path.GetFileNameWithoutExtension(file)})
            Next
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Friend Class Database
        Public Property Name As String
    End Class

End Namespace
