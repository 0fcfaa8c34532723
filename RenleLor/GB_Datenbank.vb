''' <summary>
''' Wraps one shared OleDb connection (oConn) and reader (oDBr) so the program can connect to
''' Access, SQL Server, Oracle or remote Jet databases, run queries and commands, read typed column
''' values, and move files in and out of binary columns. ConnectDB must run first because it builds
''' the connection string. QueryDB and Execute each close and reopen oConn on every call, and
''' QueryDB leaves oDBr open for the getDB* readers. Text is stored with risky characters escaped as
''' "&lt;#n&gt;" codes by Remove_Sonderzeichen and decoded by Restore_Sonderzeichen, and
''' ParseToSQLstring escapes search terms the same way. Further helpers create, drop and probe
''' databases, tables and columns, compact Access files, and convert numbers and time strings.
''' </summary>
Public Class GB_Datenbank
    ''' <summary>
    ''' Set by the first failing QueryDB on this instance and never reset here, so only that first
    ''' error is examined for the concurrent-change message and can prompt the user.
    ''' </summary>
    Private TheFirstQueryErr As Boolean

#Region "Connect/Create/Delete to DB"
    ''' <summary>
    ''' Connects with the five stored settings in AppConnDefault. The other *Default methods forward
    ''' the same values to their full versions in the same way.
    ''' </summary>
    Public Function ConnectDBDefault() As Boolean
        Return ConnectDB(AppConnDefault.DBFilename, AppConnDefault.ConnServerTyp, AppConnDefault.Username, AppConnDefault.Password, AppConnDefault.ConnServer)
    End Function
    ''' <summary>
    ''' Diese Funktion sorgt für das Connecten mit der Datenbank.<para>
    ''' Unterstützt: Access, SQL-Server 7/2000/2005/2008, Oracle XE, MS Remote.
    ''' </para>
    ''' </summary>
    ''' <param name="DBName">Name der Datanbank. Bei Access der gesamte Dateiname/Path.</param>
    ''' <param name="ConnectServer">Art der Datenbank.</param>
    ''' <param name="Username">Username fur die Connection. Bei Access leer lassen</param>
    ''' <param name="Pwd">Passwort fur die Connection. Bei Access leer lassen</param>
    ''' <param name="Server">IP/URl des Rechners oder Computername falls die Datenbank nicht lokal abgefragt wird.</param>
    Public Function ConnectDB(ByVal DBName As String, ByVal ConnectServer As GB_Helper.ConSrv, Optional ByVal Username As String = "", Optional ByVal Pwd As String = "", Optional ByVal Server As String = "") As Boolean
        ' Logging happens before the string is built, so the log gets the database name and type
        ' but no password.
        If AllowULog = True Then WP.AddToUserActionLog("Connect-DB", DBName & " an " & ConnectServer.ToString)
        Dim Definition As String = ""
        Dim Files_Definition As String = ""
        ConnectDB = False
        ' In most branches Pwd alone decides the login style: an empty password selects integrated
        ' or trusted login, and Username is then ignored. Files_Definition is a template with %DB%
        ' in place of the database name. It is filled only for Access, SQL2005 and SQL2008; the
        ' other types leave it empty.
        Select Case ConnectServer
            Case ConSrv.Access
                ' Without a password, Jet opens as its built-in admin user. With one, the password
                ' goes into the database-password property rather than a user login.
                If Pwd = "" Then
                    Definition = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBName & ";User Id=admin;Password=;"
                    Files_Definition = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=%DB%;User Id=admin;Password=;"
                Else
                    Definition = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBName & ";Jet OLEDB:Database Password=" & Pwd & ";"
                    Files_Definition = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=%DB%;Jet OLEDB:Database Password=" & Pwd & ";"
                End If
            Case ConSrv.SQL
                If Pwd = "" Then
                    Definition = "Provider=sqloledb;Data Source=" & Server & ";Initial Catalog=" & DBName & ";Integrated Security=SSPI;"
                Else
                    Definition = "Provider=sqloledb;Data Source=" & Server & ";Initial Catalog=" & DBName & ";User Id=" & Username & ";Password=" & Pwd & ";"
                End If
            Case ConSrv.SQL2005
                If Pwd = "" Then
                    Definition = "Provider=SQLNCLI;Server=" & Server & ";Database=" & DBName & ";Trusted_Connection=yes;"
                    Files_Definition = "Provider=SQLNCLI;Server=" & Server & ";Database=%DB%;Trusted_Connection=yes;"
                Else
                    Definition = "Provider=SQLNCLI;Server=" & Server & ";Database=" & DBName & ";UID=" & Username & ";PWD=" & Pwd & ";"
                    Files_Definition = "Provider=SQLNCLI;Server=" & Server & ";Database=%DB%;UID=" & Username & ";PWD=" & Pwd & ";"
                End If
            Case ConSrv.SQL2008
                If Pwd = "" Then
                    Definition = "Provider=SQLNCLI10;Server=" & Server & ";Database=" & DBName & ";Trusted_Connection=yes;"
                    Files_Definition = "Provider=SQLNCLI10;Server=" & Server & ";Database=%DB%;Trusted_Connection=yes;"
                Else
                    Definition = "Provider=SQLNCLI10;Server=" & Server & ";Database=" & DBName & ";UID=" & Username & ";PWD=" & Pwd & ";"
                    Files_Definition = "Provider=SQLNCLI10;Server=" & Server & ";Database=%DB%;UID=" & Username & ";PWD=" & Pwd & ";"
                End If
            Case ConSrv.OracleXE
                ' Oracle uses two different providers: OS authentication through OraOLEDB when no
                ' password is given, and MSDAORA with user and password otherwise.
                If Pwd = "" Then
                    Definition = "Provider=OraOLEDB.Oracle;Data Source=" & Server & ";OSAuthent=1;"
                Else
                    Definition = "Provider=MSDAORA;Data Source=" & Server & ";User ID=" & Username & "; Password=" & Pwd & ";"
                End If
            Case ConSrv.MSRemote
                ' MS Remote forwards to a Jet provider on Server and takes no credentials from the
                ' parameters.
                Definition = "Provider=MS Remote;Remote Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBName & ";Remote Server=" & Server & ";"
        End Select
        Try
            ' The close is wrapped because oConn may not exist yet on the first call; any error
            ' here is ignored.
            oConn.Close()
        Catch ex As Exception
        End Try
        Try
            ' The connection is only constructed, not opened, so True means the string was
            ' accepted. Provider, network or login failures show up later, on the first Open in
            ' QueryDB or Execute.
            oConn = New OleDb.OleDbConnection(Definition)
            ConnectDB = True
        Catch ex As Exception
        End Try
        ' These are stored even when construction failed, so oConnConStr and Files_oConnConStr
        ' always hold the last requested settings.
        oConnConStr = Definition
        Files_oConnConStr = Files_Definition
    End Function
    ''' <summary>
    ''' Runs a row-returning statement and leaves its reader in oDBr with oConn still open; the
    ''' caller advances oDBr and reads columns through getDBText, getDBZahl and getDBBool. The next
    ''' QueryDB or Execute closes oConn, which ends that reader, so results must be consumed before
    ''' the next call. Returns False on any failure, and TableExist and ColumnExist use that as
    ''' their existence test.
    ''' </summary>
    Public Function QueryDB(ByVal QueryString As String) As Boolean
        Dim oCommand As OleDb.OleDbCommand
        Dim ReturnValue As Boolean = False
        If AllowULog = True Then WP.AddToUserActionLog("DB-Query", QueryString)
        oCommand = New OleDb.OleDbCommand(QueryString, oConn)
        Try
            ' The connection is reopened for every query so that a reader left open by an earlier
            ' QueryDB cannot block this one.
            If oConn.State <> ConnectionState.Closed Then oConn.Close()
        Catch ex As Exception
        End Try
        Try
            oConn.Open()
            oDBr = oCommand.ExecuteReader()
            ReturnValue = True
        Catch ex As Exception
            ' Only the first failure per instance reaches this check. Error number 5 with the Jet
            ' message about two users changing the same data at once (German or English text) asks
            ' the user through GBmsg. Yes sets both DBRestore and DBzerschossen; No sets only
            ' DBzerschossen. Other errors are only logged.
            If TheFirstQueryErr = False Then
                TheFirstQueryErr = True
                If Err.Number = 5 AndAlso (InStr(LCase(Err.Description), LCase("Vorgang angehalten, da Sie und ein weiterer Benutzer gleichzeitig versuchen, dieselben Daten zu verändern")) > 0 Or InStr(LCase(Err.Description), LCase("engine stopped the process because you and another user are attempting to change the same data at the same time")) > 0) Then
                    If GBFunc.GBmsg(LangTxt(1508), LangTxt(1509), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.YesNo, 1, False, False, "", False, "", 0, False) = MsgBoxResult.Yes Then
                        DBRestore = True
                        DBzerschossen = True
                    Else
                        DBzerschossen = True
                    End If
                End If
            End If
            ' Every failure is logged here when session error logging is on, including the first
            ' one handled above.
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Query Error", Err.Description, QueryString)
        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows and reports whether it ran without an exception.
    ''' Unlike QueryDB, it closes oConn again afterwards, so no reader is left behind.
    ''' </summary>
    Public Function Execute(ByVal Command As String) As Boolean
        If AllowULog = True Then WP.AddToUserActionLog("DB-Execute", Command)
        Dim oCommand As OleDb.OleDbCommand = Nothing
        Try
            ' Building the command can fail before any connection work, for example when oConn was
            ' never created. The method then returns False without logging.
            oCommand = New OleDb.OleDbCommand(Command, oConn)
        Catch ex As Exception
            Execute = False
            Exit Function
        End Try
        Try
            ' Closes the connection and any reader left by QueryDB. If the first close throws, the
            ' second is skipped; the connection is then already closed or absent.
            oConn.Close()
            oDBr.Close()
        Catch ex As Exception
        End Try
        Try
            oConn.Open()
            oCommand.ExecuteNonQuery()
            oConn.Close()
            Execute = True
        Catch ex As Exception
            Execute = False
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Execute Error", Err.Description, Command)
        End Try
    End Function
    ''' <summary>
    ''' Reads a string column of the current oDBr row by name. A missing column, a DBNull value or a
    ''' non-string type raises inside the Try and yields "". With SonderzeichenWiederherstellen the
    ''' "&lt;#n&gt;" codes are decoded. Tabs become spaces only when both flags are set, because
    ''' that replacement sits inside the restore branch.
    ''' </summary>
    Public Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim Wert As String = ""
        Try
            Wert = oDBr.GetString(oDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                Wert = Restore_Sonderzeichen(Wert)
                If TabsEntfernen Then Wert = Replace(Wert, vbTab, " ")
            End If
        Catch ex As Exception
        End Try
        Return Wert
    End Function
    ''' <summary>
    ''' Reads at most MaxZeichen + 10 raw characters from the column, then decodes them and cuts the
    ''' result to MaxZeichen. The ten extra characters leave slack because decoding shrinks the
    ''' text: a code such as "&lt;#39&gt;" turns five characters into one.
    ''' </summary>
    Public Function getDBText2(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal MaxZeichen As Integer = 150) As String
        ' With the default 150, the buffer has 161 slots (indices 0 to 160), and up to 160
        ' characters are requested.
        Dim Buffer(MaxZeichen + 10) As Char
        Dim Wert As String = ""
        Try
            Dim Anzahl As Double = oDBr.GetChars(oDBr.GetOrdinal(Spaltenname), 0, Buffer, 0, MaxZeichen + 10)
            ' Shrinks the buffer to the characters actually read, so no trailing null characters
            ' end up in the string. When nothing was read, Anzahl is 0, the array becomes empty
            ' and the result is "".
            ReDim Preserve Buffer(CInt(Anzahl - 1))
            Wert = Convert.ToString(New String(Buffer))
            If Wert <> "" Then
                If SonderzeichenWiederherstellen Then Wert = Restore_Sonderzeichen(Wert)
                ' Trim runs after the length cut, so the result can be shorter than MaxZeichen
                ' when the cut lands next to spaces.
                Wert = Trim(GBFF.TextMaxLaenge(Wert, MaxZeichen))
            End If
        Catch ex As Exception
        End Try
        Return Wert
    End Function
    ''' <summary>
    ''' Returns as Double any value that CDbl accepts, such as numeric columns and numeric strings
    ''' in the current culture. DBNull, an unknown column or non-numeric text raises and gives
    ''' DefaultValue, so the default 0 cannot be told apart from a stored zero.
    ''' </summary>
    Public Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        Dim Wert As Double = DefaultValue
        Try
            Wert = CDbl(oDBr.GetValue(oDBr.GetOrdinal(Spaltenname)))
        Catch ex As Exception
            Wert = DefaultValue
        End Try
        Return Wert
    End Function
    ''' <summary>
    ''' Returns False for a stored False and also for DBNull, a missing column or a non-boolean
    ''' column type, since GetBoolean raises in those cases.
    ''' </summary>
    Public Function getDBBool(ByVal Spaltenname As String) As Boolean
        Dim Wert As Boolean = False
        Try
            Wert = oDBr.GetBoolean(oDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception
            Wert = False
        End Try
        Return Wert
    End Function
    ''' <summary>
    ''' Reads a whole file into memory. The length passes through CInt, so a file of 2 GB or more
    ''' raises OverflowException, and a missing file raises from the FileStream constructor to the
    ''' caller.
    ''' </summary>
    Private Shared Function GetFile(ByVal filePath As String) As Byte()
        Dim fs As New IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
        Dim reader As New IO.BinaryReader(fs)
        Dim bytes As Byte() = reader.ReadBytes(CInt(fs.Length))
        reader.Close()
        fs.Close()
        Return bytes
    End Function

    ''' <summary>
    ''' Stores the file's bytes into one binary column of every row matched by QueryOhneWhere, which
    ''' is placed verbatim after WHERE. The bytes go through the positional "?" parameter used by
    ''' OLE DB, so they are never turned into text. A missing file does nothing, and Open or
    ''' execution errors are swallowed, so the caller gets no success signal.
    ''' </summary>
    Public Sub InsertFile(ByVal Filename As String, ByVal Table As String, ByVal ColName As String, ByVal QueryOhneWhere As String)
        If IO.File.Exists(Filename) Then
            Dim oCommand As OleDb.OleDbCommand
            If AllowULog = True Then WP.AddToUserActionLog("InsertFile", Table & ", " & ColName & ", " & QueryOhneWhere)
            Dim binData As Byte() = GetFile(Filename)
            oCommand = New OleDb.OleDbCommand("UPDATE " & Table & _
                                " SET " & ColName & "=?" & _
                                " WHERE " & QueryOhneWhere, oConn)
            oCommand.Parameters.Add("?", OleDb.OleDbType.Binary, binData.Length).Value = binData
            Try
                ' Open may fail because QueryDB can leave oConn open; the update then runs on the
                ' already-open connection, and the final Close ends it either way.
                oConn.Open()
            Catch ex As Exception
            End Try
            Try
                oCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                oConn.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Does the same update as InsertFile, but on a connection the caller supplies. There is no
    ''' existence check, so a missing file raises from GetFile before the connection is touched.
    ''' With CloseConn = False the connection stays open, which lets the caller run several inserts
    ''' on one connection.
    ''' </summary>
    Public Sub InsertFile_NonDefault(ByVal TheConnection As OleDb.OleDbConnection, ByVal Filename As String, ByVal Table As String, ByVal ColName As String, ByVal QueryOhneWhere As String, Optional CloseConn As Boolean = True)
        Dim oCommand As OleDb.OleDbCommand
        If AllowULog = True Then WP.AddToUserActionLog("InsertFile_NonDefault", TheConnection.ConnectionString & ", " & Table & ", " & ColName & ", " & QueryOhneWhere)
        Dim binData As Byte() = GetFile(Filename)
        oCommand = New OleDb.OleDbCommand("UPDATE " & Table & _
                            " SET " & ColName & "=?" & _
                            " WHERE " & QueryOhneWhere, TheConnection)
        oCommand.Parameters.Add("?", OleDb.OleDbType.Binary, binData.Length).Value = binData
        Try
            TheConnection.Open()
        Catch ex As Exception
        End Try
        Try
            oCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        If CloseConn Then
            Try
                TheConnection.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reports whether the selected binary column of the first matched row holds at least one byte.
    ''' It copies the first bytes into a GUID-named temp file under SessionTemp and judges by
    ''' whether that file survives the zero-size check; the file is deleted at the end in every
    ''' case. No matching row, a DBNull value or a failing query leaves an empty file and so returns
    ''' False.
    ''' </summary>
    Public Function isBinaryDataPresent(ByVal Table As String, ByVal ColName As String, ByVal QueryOhneWhere As String) As Boolean
        'funktioniert mit Access und SQL!
        Dim oCommand As OleDb.OleDbCommand

        'Stream the BLOB info into a file. 
        'Open a file for writing. 

        'Change value of iBufferSize as you see fit. 
        'It determines how many bytes to read 
        'at a time from the source.

        Dim BinFilename As String = SessionTemp & Guid.NewGuid.ToString & ".bin"
        Dim ReturnValue As Boolean = False
        Dim intStartIndex As Integer

        'The size of the BLOB buffer. 
        Dim iBufferSize As Integer = 5
        If AllowULog = True Then WP.AddToUserActionLog("isBinaryDataPresent", Table & ", " & ColName & ", " & QueryOhneWhere)
        oCommand = New OleDb.OleDbCommand("SELECT " & ColName & " From " & Table & " WHERE " & QueryOhneWhere, oConn)

        intStartIndex = 5

        'Prepare a buffer to store the pieces of data 
        'as we pull them out of the BLOB. 
        Dim outByte(iBufferSize - 1) As Byte

        'Read bytes into outByte[] and 
        'retain the number of bytes returned. 
        Dim dataOffset As Long = 0
        Dim retval As Long

        'Stream the output into a file started by 
        'a FileStream. 
        'We can write any sort of file from 
        'BLOB data.
        Dim outFile As New IO.FileStream(BinFilename, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.Write)
        Try
            oConn.Open()
        Catch ex As Exception
        End Try
        Dim oDBrLoad As OleDb.OleDbDataReader
        Try
            ' SequentialAccess streams the column, so GetBytes can read it in chunks by offset
            ' without loading the whole value.
            oDBrLoad = oCommand.ExecuteReader(CommandBehavior.SequentialAccess)

            oDBrLoad.Read()
            Dim outWriter As New IO.BinaryWriter(outFile)

            'Read the bytes from out field db field into our buffer. 
            dataOffset = 0
            ' Trace with 5-byte chunks. A 12-byte value returns 5, enters the loop and writes 5
            ' bytes, then reads the next 5 and leaves at Exit While; those 5 are written below, so
            ' 10 bytes land in the file. A 3-byte value returns 3, skips the loop and writes 3.
            ' Any nonzero count is enough for a True result.
            retval = oDBrLoad.GetBytes(0, dataOffset, outByte, 0, CInt(iBufferSize))

            While retval = CInt(iBufferSize)
                outWriter.Write(outByte)
                outWriter.Flush()

                'Increment the starting byte position 
                'for the next chunk retrieval. 
                dataOffset += CInt(iBufferSize)

                'Read the next chunk of bytes. 
                retval = oDBrLoad.GetBytes(0, dataOffset, outByte, 0, CInt(iBufferSize))
                Exit While 'Wenn die Datei mindestens 5Byte Groß ist geht es hier schon los
            End While

            'Write the remaining buffer. 
            outWriter.Write(outByte, 0, CInt(retval))
            outWriter.Flush()

            'Close the output file. 
            outWriter.Close()
            outFile.Close()
            Try
                oDBrLoad.Close()
            Catch ex As Exception
            End Try

        Catch ex As Exception

        End Try

        ' After a failure the FileStream was never closed, so it is disposed here before the empty
        ' file is deleted; its open handle would otherwise hold the file.
        If GBFF.FileExist(BinFilename) Then
            If GBFF.FileSize(BinFilename) = 0 Then
                Try
                    outFile.Dispose()
                Catch ex As Exception

                End Try
                GBFF.DeleteFile(BinFilename, False, False)
            End If
        End If
        ' The file remains only when it received data, so its existence is the answer. It is then
        ' deleted either way.
        ReturnValue = GB_Helper.GBFF.FileExist(BinFilename)
        GB_Helper.GBFF.DeleteFile(BinFilename, False, False)
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Writes a byte array to a new file and reports whether a non-empty file exists afterwards.
    ''' CreateNew raises when the file already exists; the exception is swallowed, and the result
    ''' then reflects the file that was already there. An empty BinData produces a zero-byte file,
    ''' which is deleted, so the result is False.
    ''' </summary>
    Public Function WriteLongBinaryDataToFile(ByVal Filename As String, ByVal BinData As Byte()) As Boolean
        Try
            Dim outFile As New IO.FileStream(Filename, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.Write)
            Dim outWriter As New IO.BinaryWriter(outFile)
            outWriter.Write(BinData)
            outWriter.Flush()
            'Close the output file. 
            outWriter.Close()
            outFile.Close()
        Catch ex As Exception

        End Try
        If GBFF.FileSize(Filename) = 0 Then
            GBFF.DeleteFile(Filename, False, False)
        End If
        Return GBFF.FileExist(Filename)
    End Function
    ''' <summary>
    ''' Writes the binary column of the rows matched by QueryOhneWhere to Filename, reading
    ''' ReadBuffer bytes per chunk. Any existing target is deleted and its folder created first.
    ''' When no row matches or the query fails, the empty output file is removed again, so callers
    ''' can test for the file to see whether anything was extracted.
    ''' </summary>
    Public Sub ExtractFile(ByVal Filename As String, ByVal Table As String, ByVal ColName As String, ByVal QueryOhneWhere As String, Optional ReadBuffer As Integer = 1000000)
        'funktioniert mit Access und SQL!
        Dim oCommand As OleDb.OleDbCommand

        'Stream the BLOB info into a file. 
        'Open a file for writing. 

        'Change value of iBufferSize as you see fit. 
        'It determines how many bytes to read 
        'at a time from the source.
        If AllowULog = True Then WP.AddToUserActionLog("ExtractFile", Filename & ", " & Table & ", " & ColName & ", " & QueryOhneWhere)
        GBFF.DeleteFile(Filename, False, False)
        GBFF.MakeDir(GBFF.FolderNameFromFilename(Filename))
        oCommand = New OleDb.OleDbCommand("SELECT " & ColName & " From " & Table & " WHERE " & QueryOhneWhere, oConn)
        Dim outFile As System.IO.FileStream = Nothing

        'The size of the BLOB buffer. 
        Dim iBufferSize As Integer

        iBufferSize = ReadBuffer

        'Prepare a buffer to store the pieces of data 
        'as we pull them out of the BLOB. 
        Dim outByte(iBufferSize - 1) As Byte

        'Read bytes into outByte[] and 
        'retain the number of bytes returned. 
        Dim dataOffset As Long
        Dim retval As Long

        dataOffset = 0

        ' This is True unless the earlier delete failed, for instance because the target was
        ' locked. In that case nothing is extracted and the old file stays.
        If GBFF.FileExist(Filename) = False Then
            'Stream the output into a file started by 
            'a FileStream. 
            'We can write any sort of file from 
            'BLOB data.
            outFile = New System.IO.FileStream(Filename, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            Try
                oConn.Open()
            Catch ex As Exception
            End Try
            Dim oDBrLoad As OleDb.OleDbDataReader
            Try
                oDBrLoad = oCommand.ExecuteReader(CommandBehavior.SequentialAccess)
                ' Every row writes into the same outFile, which is closed at the end of the first
                ' pass. A second matching row raises on the closed stream and leaves through the
                ' outer Catch, so only the first row's data reaches the file.
                While oDBrLoad.Read()
                    Dim outWriter As New IO.BinaryWriter(outFile)

                    'Read the bytes from out field db field into our buffer. 
                    dataOffset = 0
                    ' Chunk trace with the default 1,000,000-byte buffer: a 2,500,000-byte value
                    ' reads two full chunks inside the loop and writes the remaining 500,000 bytes
                    ' after it. A value of exactly 2,000,000 bytes ends with a read that returns
                    ' 0, so the final Write adds nothing.
                    retval = oDBrLoad.GetBytes(0, dataOffset, outByte, 0, CInt(iBufferSize))
                    While retval = CInt(iBufferSize)
                        outWriter.Write(outByte)
                        outWriter.Flush()

                        'Increment the starting byte position 
                        'for the next chunk retrieval. 
                        dataOffset += CInt(iBufferSize)

                        'Read the next chunk of bytes. 
                        retval = oDBrLoad.GetBytes(0, dataOffset, outByte, 0, CInt(iBufferSize))

                    End While

                    'Write the remaining buffer. 
                    outWriter.Write(outByte, 0, CInt(retval))
                    outWriter.Flush()

                    'Close the output file. 
                    outWriter.Close()
                    outFile.Close()
                End While
                oDBrLoad.Close()

            Catch ex As Exception

            End Try
        End If
        ' outFile is still open when the query failed or no row matched. Disposing it releases the
        ' handle so the zero-byte file can be deleted.
        If GB_Helper.GBFF.FileExist(Filename) Then
            If GBFF.FileSize(Filename) = 0 Then
                Try
                    outFile.Dispose()
                Catch ex As Exception
                End Try
                GBFF.DeleteFile(Filename, False, False)
            End If
        End If
    End Sub
#End Region

#Region "Functions to make Strings DB-Ready"
    ''' <summary>
    ''' Wandelt die angegebene Nummer von 0-255 in ihr Sonderzeichen-Äquivalent
    ''' </summary>
    ''' <param name="Text">Text in dem das Sonderzeichen eingefügt werden soll.</param>
    ''' <returns>Text mit <#Sonderzeichen> statt dem Zeichen</returns>
    ''' <remarks>Für die \0 muss 0 angegeben wertden; Für ' 39</remarks>
    Public Function Remove_Sonderzeichen(ByVal Text As String, Optional LeerzeichenErhalten As Boolean = True, Optional MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim AktuellerText As String = Text
        Dim Positivfall As Double
        Dim pos, pos2 As Integer
        If NurFehlerAbfangen = False Then
            ' The loop walks every code from 0 to 255 and replaces all occurrences of each listed
            ' character in turn. Chr maps codes through the system ANSI code page, so which
            ' character a code from 128 to 255 stands for depends on that code page.
            For Positivfall = 0 To 255
                Dim Ja As Boolean = False
                Select Case Positivfall
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39 ' 44 Komma, 34 Anführungszeichen, 39 Apostroph
                        Ja = True
                    ' Code 171 becomes the line-break pair "<#13><#10>" only while WP41Importer is
                    ' set; otherwise it stays unescaped.
                    Case 171 'Bei WP40 als Seitentrennung ">>" -> <Chr(171)> -> leicht bekommt man so einen rein
                        If WP41Importer = True Then
                            AktuellerText = Replace(AktuellerText, Chr(Positivfall), "<#13><#10>")
                        End If
                End Select
                If Ja Then
                    If InStr(AktuellerText, Chr(Positivfall)) > 0 Then
                        AktuellerText = Replace(AktuellerText, Chr(Positivfall), "<#" & Format(Positivfall, "") & ">")
                    End If
                End If
            Next
        Else
            If InStr(AktuellerText, Chr(0)) > 0 Then AktuellerText = Replace(AktuellerText, Chr(0), "<#0>")
            If InStr(AktuellerText, Chr(39)) > 0 Then AktuellerText = Replace(AktuellerText, Chr(39), "<#39>")

        End If
        If LeerzeichenErhalten = False Then AktuellerText = Replace(AktuellerText, " ", "<#32>")
        ' Cuts the escaped text to MaxTextLaenge characters without leaving half a code at the
        ' end. If "<#" starts exactly at the last allowed position, the text is first cut just
        ' before it. After truncation, a trailing "<#" with no ">" and only digits after it is
        ' removed, so a text ending in "abc<#39" becomes "abc".
        If MaxTextLaenge > 0 Then
            If Mid(AktuellerText, MaxTextLaenge, 2) = "<#" Then AktuellerText = Strings.Left(AktuellerText, MaxTextLaenge - 1)
            AktuellerText = GBFF.TextMaxLaenge(AktuellerText, MaxTextLaenge)
            pos = InStrRev(AktuellerText, "<#")
            If pos > 0 Then
                pos2 = InStr(pos, AktuellerText, ">")
                If pos2 = 0 AndAlso Not (Mid(AktuellerText, pos + 2) Like "*[!0-9]*") Then
                    AktuellerText = Left(AktuellerText, pos - 1)
                End If
            End If
        End If
        Remove_Sonderzeichen = AktuellerText
    End Function
    ''' <summary>
    ''' Wandelt die Sonderzeichen wieder zurück in Zeichen
    ''' </summary>
    ''' <param name="Text">Sonderzeichen-Code in dem Zeichen ersetzt werden sollen.</param>
    ''' <returns>Korrigiertes Zeichen</returns>
    Public Function Restore_Sonderzeichen(ByVal Text As String) As String
        Dim Formatierung As String = Text
        Dim AktuellerText As String
        Dim Positivfall, pos, pos2 As Integer

        AktuellerText = Text
        pos = InStr(1, AktuellerText, "<#")
        While pos > 0
            pos = InStr(1, AktuellerText, "<#")
            If pos > 0 Then
                pos2 = InStr(pos + 1, AktuellerText, ">")
                If pos2 > 0 Then
                    Dim Zw As String
                    Zw = Mid(AktuellerText, pos, pos2 - pos + 1)
                    Zw = Left(Zw, Len(Zw) - 1)
                    Zw = Right(Zw, Len(Zw) - 2)
                    Positivfall = Val(Zw)
                    If Positivfall > 255 Then
                        AktuellerText = Replace(AktuellerText, "<#" & Zw & ">", ChrW(Positivfall))
                    Else
                        AktuellerText = Replace(AktuellerText, "<#" & Zw & ">", Chr(Positivfall))
                    End If
                Else
                    Exit While
                End If
            End If
        End While
        Formatierung = AktuellerText
        Restore_Sonderzeichen = Formatierung
    End Function
#End Region

#Region "Functions for Creating Databases"
    Public Function CreateDatabaseDefault() As Boolean
        Return CreateDatabase(AppConnDefault.DBFilename, AppConnDefault.ConnServerTyp, AppConnDefault.Username, AppConnDefault.Password, AppConnDefault.ConnServer)
    End Function
    ''' <summary>
    ''' Creates an empty database. For Access, a late-bound ADOX catalog writes a new Jet file with
    ''' Engine Type 5, and success is judged only by whether the file exists afterwards. For the SQL
    ''' types, it connects to the server without a catalog and runs CREATE DATABASE with Filename as
    ''' the name. Other types do nothing and return False.
    ''' </summary>
    Public Function CreateDatabase(ByVal Filename As String, ByVal DatabaseType As GB_Helper.ConSrv, Optional ByVal Username As String = "", Optional ByVal Pwd As String = "", Optional ByVal Server As String = "") As Boolean
        Dim oERROR_MSG As String = ""
        CreateDatabase = False
        Select Case DatabaseType
            Case ConSrv.Access
                Dim Catalog1 As Object
                Catalog1 = CreateObject("ADOX.Catalog")
                Try
                    Catalog1.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & Filename & "';JET OLEDB:Database Password=" & Pwd & "; Jet OLEDB:Engine Type=5;")
                Catch
                End Try
                Catalog1 = Nothing
                ' Überprüfen, ob Datei angelegt wurde
                CreateDatabase = GBFF.FileExist(Filename)
            Case ConSrv.SQL
                Dim oCommandCreateDB As OleDb.OleDbCommand
                oCommandCreateDB = New OleDb.OleDbCommand("CREATE DATABASE " & Filename)
                ' Integrated login is used only when both Username and Pwd are empty. Unlike in
                ' ConnectDB, a username with an empty password still takes the explicit-login
                ' route here.
                If Username = "" And Pwd = "" Then
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=sqloledb;Data Source=" & Server & ";Integrated Security=SSPI;")
                Else
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=sqloledb;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                ' Open sits outside the Try, so an unreachable server or a rejected login raises
                ' to the caller instead of returning False.
                oCommandCreateDB.Connection.Open()

                Try
                    oCommandCreateDB.ExecuteNonQuery()
                    CreateDatabase = True
                Catch ex As Exception
                End Try
                oCommandCreateDB.Dispose()
            Case ConSrv.SQL2005
                Dim oCommandCreateDB As OleDb.OleDbCommand
                oCommandCreateDB = New OleDb.OleDbCommand("CREATE DATABASE " & Filename)
                If Username = "" And Pwd = "" Then
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI;Data Source=" & Server & ";Trusted_Connection=yes;")
                Else
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                oCommandCreateDB.Connection.Open()

                Try
                    oCommandCreateDB.ExecuteNonQuery()
                    CreateDatabase = True
                Catch ex As Exception
                End Try
                oCommandCreateDB.Dispose()
            Case ConSrv.SQL2008
                Dim oCommandCreateDB As OleDb.OleDbCommand
                oCommandCreateDB = New OleDb.OleDbCommand("CREATE DATABASE " & Filename)
                If Username = "" And Pwd = "" Then
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI10;Data Source=" & Server & ";Trusted_Connection=yes;")
                Else
                    oCommandCreateDB.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI10;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                oCommandCreateDB.Connection.Open()

                Try
                    oCommandCreateDB.ExecuteNonQuery()
                    CreateDatabase = True
                Catch ex As Exception
                End Try
                oCommandCreateDB.Dispose()


        End Select
    End Function
#End Region

#Region "Functions for Deleting Databases"
    Public Function DeleteDatabaseDefault() As Boolean
        Return DeleteDatabase(AppConnDefault.DBFilename, AppConnDefault.ConnServerTyp, AppConnDefault.Username, AppConnDefault.Password, AppConnDefault.ConnServer)
    End Function
    ''' <summary>
    ''' Removes a database: Access by deleting its file, and the SQL types by running DROP DATABASE
    ''' under the same login rule as CreateDatabase. Other types return False. If oDBr is absent,
    ''' its Close raises and oConn is not closed by this block. DoEvents lets pending UI messages
    ''' run before the removal starts.
    ''' </summary>
    Public Function DeleteDatabase(ByVal Databasename As String, ByVal DatabaseType As GB_Helper.ConSrv, Optional ByVal Username As String = "", Optional ByVal Pwd As String = "", Optional ByVal Server As String = "") As Boolean
        DeleteDatabase = False
        Dim Quelle As String
        Quelle = ""

        'Funktioniert nur, wenn die Datenbank nicht geöffnet ist
        'Status um DB zu schliessen
        Try
            oDBr.Close()
            oConn.Close()
        Catch ex As Exception
        End Try
        My.Application.DoEvents()
        Select Case DatabaseType
            Case ConSrv.Access
                GB_Helper.GBFF.DeleteFile(Databasename, False, False)
                ' Success means the file is gone. A failed delete, for example while another
                ' process holds the file, returns False.
                DeleteDatabase = Not GBFF.FileExist(Databasename)
            Case ConSrv.SQL
                Dim oCommandDBDelete As OleDb.OleDbCommand
                oCommandDBDelete = New OleDb.OleDbCommand("DROP DATABASE " & Databasename)
                If Username = "" And Pwd = "" Then
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=sqloledb;Data Source=" & Server & ";Integrated Security=SSPI;")
                Else
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=sqloledb;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                Try
                    ' Here Open sits inside the Try, so connection failures give False instead of
                    ' an exception.
                    oCommandDBDelete.Connection.Open()
                    oCommandDBDelete.ExecuteNonQuery()
                    oCommandDBDelete.Dispose()
                    DeleteDatabase = True
                Catch ex As Exception

                End Try

            Case ConSrv.SQL2005
                Dim oCommandDBDelete As OleDb.OleDbCommand
                oCommandDBDelete = New OleDb.OleDbCommand("DROP DATABASE " & Databasename)
                If Username = "" And Pwd = "" Then
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI;Data Source=" & Server & ";Trusted_Connection=yes;")
                Else
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                Try
                    oCommandDBDelete.Connection.Open()
                    oCommandDBDelete.ExecuteNonQuery()
                    oCommandDBDelete.Dispose()
                    DeleteDatabase = True
                Catch ex As Exception

                End Try
            Case ConSrv.SQL2008
                Dim oCommandDBDelete As OleDb.OleDbCommand
                oCommandDBDelete = New OleDb.OleDbCommand("DROP DATABASE " & Databasename)
                If Username = "" And Pwd = "" Then
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI10;Data Source=" & Server & ";Trusted_Connection=yes;")
                Else
                    oCommandDBDelete.Connection = New OleDb.OleDbConnection("Provider=SQLNCLI10;Data Source=" & Server & ";User ID=" & Username & ";Password=" & Pwd & ";")
                End If
                Try
                    oCommandDBDelete.Connection.Open()
                    oCommandDBDelete.ExecuteNonQuery()
                    oCommandDBDelete.Dispose()
                    DeleteDatabase = True
                Catch ex As Exception

                End Try

        End Select

    End Function
#End Region

#Region "Functions for Checking existing Databases"
    Public Function DatabaseExistDefault() As Boolean
        Return DatabaseExist(AppConnDefault.DBFilename, AppConnDefault.ConnServerTyp, AppConnDefault.Username, AppConnDefault.Password, AppConnDefault.ConnServer)
    End Function
    ''' <summary>
    ''' Überprüft die Existenz einer Datenbank.
    ''' </summary>
    ''' <param name="Filename">Name der Datanbank. Bei Access der gesamte Dateiname/Path.</param>
    ''' <param name="DatabaseType">Art der Datenbank.</param>
    ''' <param name="Username">Username fur die Connection. Bei Access leer lassen</param>
    ''' <param name="Pwd">Passwort fur die Connection. Bei Access leer lassen</param>
    ''' <param name="Server">IP/URl des Rechners oder Computername falls die Datenbank nicht lokal abgefragt wird.</param>
    Public Function DatabaseExist(ByVal Filename As String, ByVal DatabaseType As GB_Helper.ConSrv, Optional ByVal Username As String = "", Optional ByVal Pwd As String = "", Optional ByVal Server As String = "") As Boolean
        ' For Access, only the file is checked. For ConSrv.SQL, the name is compared
        ' case-insensitively with the server's database list, always fetched with integrated login
        ' because Username and Pwd are not passed on. Other types return False. An empty list has
        ' UBound -1, so the loop does not run and the result stays False.
        DatabaseExist = False
        Select Case DatabaseType
            Case ConSrv.Access
                DatabaseExist = GBFF.FileExist(Filename)
            Case ConSrv.SQL
                Dim bb As Integer
                Dim Arr() As String
                Arr = GB_Helper.GBDB.GetSqlServerDatabases(Server, "", "")
                For bb = LBound(Arr) To UBound(Arr)
                    If LCase(Filename) = LCase(Arr(bb)) Then
                        DatabaseExist = True
                        Exit For
                    End If
                Next
        End Select

    End Function
    ''' <summary>
    ''' Lists SQL Server instances visible on the network through SqlDataSourceEnumerator. Named
    ''' instances are returned as "server\instance" and default instances as just the server name. A
    ''' default instance has DBNull in InstanceName; converting that to String raises, and the Catch
    ''' turns it into "", so only the server name is added.
    ''' </summary>
    Public Function EnumLocalSQLServer9AndHigher() As String()
        Dim oReturn() As String
        Dim alServers As New System.Collections.ArrayList
        Dim strServer As String = ""
        Dim strInstance As String = ""
        Dim oRow As System.Data.DataRow
        Dim oDataTable As System.Data.DataTable
        Dim oDataSources As System.Data.Sql.SqlDataSourceEnumerator = System.Data.Sql.SqlDataSourceEnumerator.Instance
        oDataTable = oDataSources.GetDataSources()
        Dim x() As System.Data.DataRow = oDataTable.Select("Version >= '9%'")

        For Each oRow In oDataTable.Rows
            Try
                strServer = oRow("ServerName")
            Catch ex As Exception
                strServer = ""
            End Try

            Try
                strInstance = (oRow("InstanceName"))
            Catch ex As Exception
                strInstance = ""
            End Try

            If strServer <> "" And strInstance <> "" Then
                alServers.Add(strServer & "\" & strInstance)
            ElseIf strServer <> "" Then
                alServers.Add(strServer)
            End If
        Next
        oReturn = alServers.ToArray(GetType(System.String))
        Return oReturn
    End Function
    Public Function GetSqlServerDatabasesDefault() As String()
        ' Uses the stored server and credentials, so an empty user and password there switches to
        ' secure login.
        Return GetSqlServerDatabases(AppConnDefault.ConnServer, AppConnDefault.Username, AppConnDefault.Password)
    End Function
    ''' <summary>
    ''' Lists database names on a server through SQL-DMO. An empty user and password switch to
    ''' secure (Windows) login. Connect or enumeration errors are swallowed, so an unreachable
    ''' server gives an empty array, or the names gathered before the error.
    ''' </summary>
    Public Function GetSqlServerDatabases(ByVal strServer As String, Optional ByVal strUser As String = "", Optional ByVal strPassword As String = "") As String()
        Dim mySQLServer As New SQLDMO.SQLServer
        Dim DBnames As New System.Collections.ArrayList
        Dim DB As Object

        If strUser = "" And strPassword = "" Then mySQLServer.LoginSecure = True

        Try
            mySQLServer.Connect(strServer, strUser, strPassword)
            For Each DB In mySQLServer.Databases
                If DB.name IsNot Nothing Then DBnames.Add(DB.name)
            Next
        Catch ex As Exception
        End Try

        mySQLServer.Close()

        Return DBnames.ToArray(GetType(String))
    End Function
#End Region

#Region "Functions for create/delete/check/modify Tables/Columns"
    ''' <summary>
    ''' Existence is inferred from whether "SELECT *" runs, so any query failure counts as missing.
    ''' A success leaves the reader in oDBr open, and a first failure goes through QueryDB's
    ''' lock-conflict check.
    ''' </summary>
    Public Function TableExist(ByVal TableName As String) As Boolean
        Return QueryDB("Select * FROM " & TableName)
    End Function
    Public Function AddTable(ByVal Tablename As String) As Boolean
        ' The result of CREATE TABLE is ignored; the table check below decides the return value,
        ' so a table that already existed also gives True.
        Execute("CREATE TABLE " & Tablename)
        ' Überprüfen, ob Tabelle angelegt wurde
        Return TableExist(Tablename)
    End Function

    ''' <summary>
    ''' Adds a column whose SQL type comes from Typ and from AppConnDefault.ConnServerTyp, not from
    ''' the settings oConn was actually built with. For example, adText250 gives "Text(255)" on
    ''' Access and "nvarchar(255)" on SQL2008. A combination not listed leaves the type empty, and
    ''' the ALTER statement then carries only the column name. Success is checked by ColumnExist, so
    ''' a column that already existed also returns True.
    ''' </summary>
    Public Function AddColumn(ByVal TableName As String, ByVal Columnname As String, ByVal Typ As FeldDatenType) As Boolean
        Dim DatenType As String = ""
        ' Spalte zur neuen Access-Tabelle hinzufügen
        Select Case Typ
            Case FeldDatenType.adAutowert
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Identity(1,1)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Int"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "uniqueidentifier"
                End Select
            Case FeldDatenType.adDateTime
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "DateTime"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Date"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "DateTime"
                End Select
            Case FeldDatenType.adDecimal
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Decimal(18,9)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Decimal(18,9)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "Decimal(18,9)"
                End Select
            Case FeldDatenType.adDouble
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Double"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Number"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "Float"
                End Select
            Case FeldDatenType.adInteger
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Integer"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Int"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "Int"
                End Select
            Case FeldDatenType.adOLEObject
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "OLEObject"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "Blob"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "Image"
                End Select
            Case FeldDatenType.adText5
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Text(5)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar(5)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(5)"
                End Select
            Case FeldDatenType.adText50
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Text(50)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar(50)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(50)"
                End Select
            Case FeldDatenType.adText60
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Text(60)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar(60)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(60)"
                End Select
            Case FeldDatenType.adText250
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Text(255)"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar(255)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(255)"
                End Select
            ' On Access, adText1000 and adText4000 both map to Memo; on SQL Server, adText4000
            ' becomes nvarchar(MAX).
            Case FeldDatenType.adText1000
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Memo"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar2(1000)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(1000)"
                End Select
            Case FeldDatenType.adText4000
                Select Case AppConnDefault.ConnServerTyp
                    Case ConSrv.Access, ConSrv.MSRemote
                        DatenType = "Memo"
                    Case ConSrv.Oracle, ConSrv.OracleXE
                        DatenType = "VarChar2(4000)"
                    Case ConSrv.SQL, ConSrv.SQL2005, ConSrv.SQL2008

                        DatenType = "nvarchar(MAX)"
                End Select

        End Select
        Execute("ALTER TABLE " & TableName & " ADD " & Columnname & " " & DatenType)

        ' Überprüfen, ob Spalte angelegt wurde
        Return ColumnExist(TableName, Columnname)
    End Function

    Public Function ColumnExist(ByVal TableName As String, ByVal Columnname As String) As Boolean
        ' The parenthesized column is still selected normally. The query fails, and the result is
        ' False, when either the table or the column is missing.
        Return QueryDB("SELECT (" & Columnname & ") FROM " & TableName)
    End Function
    Public Function DeleteColumn(ByVal Tablename As String, ByVal Columnname As String) As Boolean
        Execute("ALTER TABLE " & Tablename & " DROP COLUMN " & Columnname)
        ' Success means the existence query now fails, so any failure of that query reports True.
        Return Not ColumnExist(Tablename, Columnname)
    End Function
    Public Function DeleteTable(ByVal Tablename As String) As Boolean
        Execute("DROP TABLE " & Tablename)
        ' As with DeleteColumn, any failure of the following existence query counts as a
        ' successful drop.
        Return Not TableExist(Tablename)
    End Function
#End Region

#Region "Convert Strings to a SQL-Query-String"
    ''' <summary>
    ''' Counts double quotes and appends one when the count is odd, so every quoted phrase in a
    ''' search text is closed: 'rot "blau' has one quote and becomes 'rot "blau"'. Comparing cnt / 2
    ''' with cnt \ 2 tests for an odd count: 3 / 2 is 1.5, but 3 \ 2 is 1.
    ''' </summary>
    Private Function CheckAnfuehrungszeichen(ByVal Text) As String
        Dim pos As Integer = 0
        Dim cnt As Integer = 0
        pos = InStr(Text, Chr(34))
        If pos > 0 Then
            cnt = 1
            Do While pos > 0
                pos = InStr(pos + 1, Text, Chr(34))
                If pos > 0 Then cnt += 1
            Loop
        End If
        If cnt / 2 <> cnt \ 2 Then 'wenn ungerade
            Return Text + Chr(34)
        Else
            Return Text
        End If
    End Function
    ''' <summary>
    ''' Erstellt aus dem angegebenen Text, die Tabelle und die Spalten eine SQL-Anfrage
    ''' </summary>
    ''' <param name="strString">Suchtext.</param>
    ''' <param name="Table">Table aus der die SpaltenNamen stammen.</param>
    ''' <param name="SpaltenKommaGetrennt">Spaltennamen, nach denen in strString gefilted werden soll.</param>
    ''' <param name="WholeWord">Gesamtes Wort (leerzeichen vor und ende)</param>
    ''' <param name="SelSpalten">Welche Spalten sollen zurückgegeben werden.<para>Default=*(alle)</para></param>
    ''' <param name="SonderzeichenEntfernen">Sonderzeichen im Suchtext ersetzen.</param>
    ''' <returns>Erstellt SQL-Anfrage.</returns>
    ''' <remarks>"ROT"-"BLAU" ->"Namen" - Alle Felder wo Rot drin vorkommt, aber Blau nicht!</remarks>
    Public Function ParseToSQLstring(ByVal strString As String, ByVal Table As String, ByVal SpaltenKommaGetrennt As String, Optional ByVal WholeWord As Boolean = False, Optional ByVal SelSpalten As String = "*", Optional ByVal SonderzeichenEntfernen As Boolean = True) As String
        ' Klammersetzung:
        ' "xxx+yyy" - Suchstring+Suchstring - alle Datensätze, die Suchstring+Suchstring enthalten
        ' "xxx+yyy,xxx+aaa" - Feldübergreifend (Feld "xxx" - Suchstring+Suchstring enthalten; Feld "yyy" Suchstring)
        ' "xxx+yyy-zzz-111+ - Suchstring ohne Suchstring ohne Suchstring oder oder
        Dim blnSteroid As Boolean
        Dim Spalten() As String
        Dim SpaltenComma As String
        Dim i, x, y As Integer
        Dim strAkt As String
        Dim Zeichen1 As String
        Dim Zeichen2 As String
        Dim Befehl As String
        Dim Zw As String
        If AllowULog = True Then WP.AddToUserActionLog("Pare to SQL", strString & ", " & Table & ", " & SpaltenKommaGetrennt & ", " & WholeWord.ToString & ", " & SelSpalten)
        strString = CheckAnfuehrungszeichen(strString)
        Befehl = ""
        ' The column names are joined with Access string concatenation into one searchable
        ' expression, so "Name, Ort" becomes "Name & ' ' & Ort". With WholeWord a space is added
        ' at each end, so a word at the start or end of the field still has spaces around it for
        ' the "% word %" pattern.
        Spalten = Split(SpaltenKommaGetrennt, ",")
        SpaltenComma = Trim(Spalten(0))
        For x = 1 To UBound(Spalten)
            SpaltenComma = SpaltenComma & " & ' ' & " & Trim(Spalten(x))
        Next
        If WholeWord Then SpaltenComma = "' '&" & SpaltenComma & "&' '"
        'Schlecht Abfrage ob Text
        Zw = "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890"
        ' The search text must contain at least one letter A to Z or one digit, checked after
        ' UCase; otherwise the method returns "" instead of a query, and callers must handle that
        ' empty result.
        blnSteroid = False
        For i = 1 To 36
            If InStr(1, UCase(strString), Mid(Zw, i, 1)) <> 0 Then
                blnSteroid = True
            End If
        Next i

        If blnSteroid = False Then Return ""
        'Abfrage weg
        strString = " " & Trim(strString) & " "
        i = 0
        y = 0
        Do While InStr(strString, " ") <> 0
            y = InStr(strString, " ")
            If y = 0 Then
                Zeichen1 = Mid(strString, y, 1)
                Zeichen2 = Mid(strString, y + 1, 1)
            Else
                Zeichen1 = Mid(strString, y + 1, 1)
                Zeichen2 = Mid(strString, y + 2, 1)
            End If
            x = InStr(y + 1, strString, " ")
            If Zeichen1 = Chr(34) Then
                ' A quoted phrase is taken whole. In ' "rot blau" ' the quotes are at positions 2
                ' and 11, so Mid(…, 3, 8) gives "rot blau", and x moves past the closing quote.
                strAkt = Mid(strString, InStr(y, strString, Chr(34)) + 1, InStr(y + 2, strString, Chr(34)) - 3)
                x = 1 + InStr(y + 2, strString, Chr(34))
            ElseIf Zeichen2 = Chr(34) Then
                'mein Verstand reicht hier nicht aus - uff die Klammer fehlt auf die dann die Null folgt
                strAkt = ""
                Try
                    ' For an operator followed by a quote, as in ' +"rot blau" ', the phrase is
                    ' cut between the quotes at positions 3 and 12 and prefixed with two spaces.
                    ' The later Mid(strAkt, 3), which strips the space and operator from plain
                    ' tokens, then leaves exactly "rot blau".
                    strAkt = "  " & Mid(strString, InStr(y, strString, Chr(34)) + 1, InStr(y + 4, strString, Chr(34)) - 4)
                Catch ex As Exception
                End Try
                x = 1 + InStr(y + 4, strString, Chr(34))
            Else
                ' A plain token is sliced from the start through the next space: " rot blau "
                ' gives " rot ". For " +rot ", Mid(strAkt, 3) then drops the space and the
                ' operator, leaving "rot" after Trim.
                strAkt = Mid(strString, 1, InStr(y + 2, strString, " "))
            End If
            ' With escaping on, the search term is encoded like stored text, so "O'Neil" searches
            ' for "O<#39>Neil" and matches data written through Remove_Sonderzeichen. Without
            ' escaping, only apostrophes are doubled for the SQL literal.
            If SonderzeichenEntfernen Then
                strAkt = Remove_Sonderzeichen(strAkt, True, 0, False)
                strAkt = Replace(strAkt, "<#43>", "+")
                strAkt = Replace(strAkt, "<#45>", "-")
            Else
                strAkt = Replace(strAkt, "'", "''")
            End If
            ' "+" adds an AND LIKE, "-" adds an AND NOT LIKE, and a bare word adds an OR LIKE; the
            ' first term gets no connector. For example, " +rot -blau " on column Name gives "Name
            ' LIKE '%rot%' AND Name NOT LIKE '%blau%'". With WholeWord the LIKE pattern is padded
            ' with spaces, and for "+" and bare terms an equality test against Trim(strAkt) is
            ' ORed in.
            Select Case Zeichen1
                Case "+"
                    If i <> 0 Then Befehl += " AND"
                    If WholeWord = False Then
                        Befehl += " " & SpaltenComma & " LIKE '%"
                        Befehl += Trim(Mid(strAkt, 3))
                        Befehl += "%'"
                    Else
                        Befehl += " (" & SpaltenComma & " LIKE '% "
                        Befehl += Trim(Mid(strAkt, 3))
                        Befehl += " %'"
                        Befehl += " OR " & SpaltenComma & "='" & Trim(strAkt) & "')"
                    End If
                Case "-"
                    If i <> 0 Then Befehl += " AND"
                    If WholeWord = False Then
                        Befehl += " " & SpaltenComma & " NOT LIKE '%"
                        Befehl += Trim(Mid(strAkt, 3))
                        Befehl += "%'"
                    Else
                        Befehl += " " & SpaltenComma & " NOT LIKE '% "
                        Befehl += Trim(Mid(strAkt, 3))
                        Befehl += " %'"
                    End If
                Case " ", ""
                    Befehl += ""
                Case Else
                    If Zeichen1 <> "+" And Zeichen1 <> "-" And Zeichen1 <> " " Then
                        If i <> 0 Then Befehl += " OR"
                        If WholeWord = False Then
                            Befehl += " " & SpaltenComma & " LIKE '%"
                            Befehl += Trim(strAkt)
                            Befehl += "%'"
                        Else
                            Befehl += " (" & SpaltenComma & " LIKE '% "
                            Befehl += Trim(strAkt)
                            Befehl += " %'"
                            Befehl += " OR " & SpaltenComma & "='" & Trim(strAkt) & "')"
                        End If
                    End If
            End Select 'Zeichen1
            i += 1
            ' Keeps the text from position x, the space after the token, so the next pass again
            ' starts at a leading space. Once only the padding space is left, Zeichen1 is "" and
            ' the loop exits.
            strString = Right(strString, Len(strString) - x + 1)
            If Zeichen1 = "" Then Exit Do
        Loop
        If AllowULog = True Then WP.AddToUserActionLog("Parse to SQL Ergebnis", "SELECT " & Trim(SelSpalten) & " FROM " & Trim(Table) & " WHERE " & Trim(Befehl))
        ' The WHERE clause is the concatenated Befehl; Table and SelSpalten are inserted as given,
        ' after trimming.
        Return "SELECT " & Trim(SelSpalten) & " FROM " & Trim(Table) & " WHERE " & Trim(Befehl)
    End Function
#End Region

#Region "Compress an MsAccess-DB"
    ''' <summary>
    ''' Komprimiert eine MDB-Datenbank
    ''' </summary>
    Public Function DBcompress(ByVal MDBFilename As String, Optional dbPasswort As String = "") As Boolean
        ' Compacts an Access file through the JRO JetEngine. A machine-wide registry value can
        ' switch this off, and then True is returned without any work. A per-user registry flag is
        ' set to 1 before compacting and reset to 0 only after success. While it stays 1, for
        ' instance after a crash during compaction, later calls skip compaction and return False.
        If AllowULog = True Then WP.AddToUserActionLog("Datenbank komprimieren", MDBFilename)
        If GBReg.ReadDWord(HKey.HKLM, RegKey, "DisableCompressDB", 0) = 1 Then
            Return True
        Else
            If GBReg.ReadDWord(HKey.HKCU, "Software\DordaVia", "JRO.Engine.Error", 0) = 0 Then
                Try
                    ' The shared connection is closed so this program does not hold the file;
                    ' FileInUse below then decides whether compaction may proceed.
                    oConn.Close()
                Catch ex As Exception
                End Try

                DBcompress = False
                If System.IO.File.Exists(MDBFilename) = True Then
                    '<Kompaktieren>
                    Dim JetEng As JRO.JetEngine
                    Dim PosA As Integer
                    Dim extension As String
                    JetEng = New JRO.JetEngine
                    If GBFF.FileInUse(MDBFilename) = False Then
                        GBReg.WriteDWord(HKey.HKCU, "Software\DordaVia", "JRO.Engine.Error", 1)
                        ' A ".bak" copy is made first so the original can be put back if
                        ' compaction fails.
                        GBFF.FileCopy(MDBFilename, MDBFilename & ".bak", True, True)
                        PosA = InStrRev(MDBFilename, ".")
                        extension = Right(MDBFilename, Len(MDBFilename) - PosA)
                        Dim strDbSource, strDbDest As String
                        ' The temporary target inserts the literal text "%temp%" before the
                        ' extension, so "db.mdb" becomes "db%temp%.mdb" in the same folder; no
                        ' environment variable is expanded.
                        Dim strDBTmpfile As String = Replace(MDBFilename, "." & extension, "%temp%." & extension)
                        GBFF.DeleteFile(strDBTmpfile, False, False)
                        strDbSource = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBFilename & ";Jet OLEDB:Database Password=" & dbPasswort
                        strDbDest = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBTmpfile & ";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Password=" & dbPasswort

                        Try
                            ' Compaction writes into the temporary file with Engine Type 5. Only
                            ' after it succeeds is the result copied over the original and the
                            ' backup removed.
                            JetEng.CompactDatabase(strDbSource, strDbDest) ' JetEngine
                            'Orginal kopieren
                            GBFF.FileCopy(strDBTmpfile, MDBFilename, True, True)
                            'temp löschen
                            GBFF.DeleteFile(strDBTmpfile, False, False)
                            GBFF.DeleteFile(MDBFilename & ".bak", False, False)
                            DBcompress = True
                            GBReg.WriteDWord(HKey.HKCU, "Software\DordaVia", "JRO.Engine.Error", 0)
                        Catch ex As Exception
                            ' On failure the original is replaced from the backup when one exists.
                            ' The backup file is kept, and the per-user flag stays 1.
                            GBFF.DeleteFile(strDBTmpfile, False, False)
                            If GBFF.FileExist(MDBFilename & ".bak") = True Then
                                GBFF.DeleteFile(MDBFilename, False, False)
                                GBFF.FileCopy(MDBFilename & ".bak", MDBFilename, True, True)
                            End If
                        End Try
                    End If
                    '</Kompaktieren>
                End If
            End If
        End If
    End Function

#End Region

#Region "Functions for Converting Values"
    ''' <summary>
    ''' Wandelt die Zahl in der Textbox in eine DB-fertige Zahl um
    ''' </summary>
    ''' <param name="Text">Umzuwandelnder Text</param>
    Public Function TextzuZahl(ByVal Text As String) As Double
        ' The text is filtered to digits and the current culture's decimal separator, and that
        ' separator is then switched to "." because Val reads only a period. Under a comma
        ' culture, "1.234,5" passed through that filter as "1234,5" becomes "1234.5" and then
        ' 1234.5. A minus sign is not in the allowed set.
        Dim Zahl As Double
        Dim Tmp As String = GBFunc.AllowedChars(Text, "0123456789" & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Tmp = Replace(Tmp, System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
        Zahl = Val(Tmp)
        Return Zahl
    End Function
    Public Function ZahlzuDBstring(ByVal Zahl As Double) As String
        Dim Tmp As String
        ' Formats without thousands grouping and with up to nine decimals, then turns a decimal
        ' comma into a period for SQL literals: 3.5 under a comma culture formats as "3,5" and is
        ' returned as "3.5".
        Tmp = Format(Zahl, "##############0.#########")
        Tmp = Replace(Tmp, ",", ".")
        Return Tmp
    End Function
    ''' <summary>
    ''' Wandelt einen Eingabestring in einen Zeitstring um
    ''' </summary>
    ''' <param name="Text">Eingabestring (Text, Zeitstring...)</param>
    ''' <returns>Zeitstring</returns>
    ''' <remarks>Z.B. 'Text='1:75', Return 2:15</remarks>
    Public Function TextZuZeitString(ByVal Text As String) As String
        ' Normalizes free input to "h:mm". Comma, period and slash all act as the separator. ReDim
        ' Preserve guarantees a minutes element even without a separator, so "5" gives "5:00", and
        ' any parts after the second are dropped. Minutes of 60 or more carry into hours: "3.130"
        ' becomes 3 hours and 130 minutes, then 4:70, then "5:10".
        Dim Stunden As Double
        Dim Minuten As Double
        Dim Zeilen() As String
        Dim Tmp As String
        Tmp = GBFunc.AllowedChars(Text, "0123456789:,./")
        Tmp = Replace(Tmp, ",", ":")
        Tmp = Replace(Tmp, ".", ":")
        Tmp = Replace(Tmp, "/", ":")
        Zeilen = Split(Tmp, ":")
        ReDim Preserve Zeilen(1)
        Stunden = Val(Zeilen(0))
        Minuten = Val(Zeilen(1))
        While Minuten >= 60
            Stunden = Stunden + 1
            Minuten = Minuten - 60
        End While
        Return Format(Stunden, "########0") & ":" & Format(Minuten, "00")
    End Function
    ''' <summary>
    ''' Wandelt einen Zeitstring in x.yy Stunden um
    ''' </summary>
    ''' <param name="ZeitString">Zeitstring</param>
    ''' <returns>Stundenfaktor</returns>
    Public Function ZeitstringZuStundenfaktor(ByVal ZeitString As String) As Double
        ' Converts "h:mm" to decimal hours by dividing the minutes by 60, so "1:45" gives 1.75. A
        ' missing minutes part counts as 0, and Val ignores trailing non-digits in either part.
        Dim Stunden As Double
        Dim Minuten As Double
        Dim Kommawert As Double
        Dim Zeilen() As String
        Zeilen = Split(ZeitString, ":")
        ReDim Preserve Zeilen(1)
        Stunden = Val(Zeilen(0))
        Minuten = Val(Zeilen(1))
        Kommawert = Minuten / 60
        Return Stunden + Kommawert
    End Function
#End Region
End Class
