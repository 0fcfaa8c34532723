' Runs SQL against an OLE DB database and encodes text for storage in it, on two independent
' connection slots. The slots are mConn with the mDBr reader and pConn with the pDBr reader.
' QueryDB or pQueryDB opens a reader that stays open, and the getDB… helpers then read columns
' from that reader's current row. Execute or pExecute closes that slot's connection before running
' a non-query. Remove_Sonderzeichen turns control and quoting characters into "<#n>" markers that
' Restore_Sonderzeichen is applied to when reading text back.
Imports Xceed.Compression

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form
#Region "Externe Datenbank"
    ''' <summary>
    ''' Connection shared by QueryDB, Execute and the getDB… helpers through mDBr; pConn below
    ''' mirrors it for the p-prefixed methods.
    ''' </summary>
    Dim WithEvents mConn As OleDb.OleDbConnection
    Dim WithEvents pConn As OleDb.OleDbConnection

    ''' <summary>
    ''' Returns True only if the connection opened and the reader was created; on any failure mDBr
    ''' keeps its previous value and False is returned.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        Dim QueryResult As Boolean = False
        Dim mCommand As New OleDb.OleDbCommand(QueryString, mConn)
        Try
            ' Closing first lets Open succeed even if a previous query left the connection open;
            ' an error from Close is ignored.
            mConn.Close()
        Catch ex As Exception
        End Try
        ' Reassigning oConnConStr when the string is empty lets the connection be opened again
        ' once it has lost its connection string.
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If
        Try
            mConn.Open()
            ' The reader is left open together with the connection; it stays usable until the next
            ' QueryDB or Execute on this slot closes the connection.
            mDBr = mCommand.ExecuteReader()
            QueryResult = True
        Catch ex As Exception
        End Try
        Return QueryResult
    End Function
    ''' <summary>
    ''' Same steps as QueryDB, but on pConn, filling pDBr.
    ''' </summary>
    Private Function pQueryDB(ByVal QueryString As String) As Boolean
        Dim QueryResult As Boolean = False
        Dim mCommand As New OleDb.OleDbCommand(QueryString, pConn)
        Try
            pConn.Close()
        Catch ex As Exception
        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try
            pConn.Open()
            pDBr = mCommand.ExecuteReader()
            QueryResult = True
        Catch ex As Exception
        End Try
        Return QueryResult
    End Function
    ''' <summary>
    ''' Same steps as Execute, but on pConn and pDBr.
    ''' </summary>
    Private Function pExecute(ByVal Command As String) As Boolean
        Dim mCommand As New OleDb.OleDbCommand(Command, pConn)
        Try
            ' Any open pDBr reader is ended here, so rows from an earlier pQueryDB cannot be read
            ' after this call.
            pConn.Close()
            pDBr.Close()
        Catch ex As Exception
        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try
            pConn.Open()
            mCommand.ExecuteNonQuery()
            pConn.Close()
            pExecute = True
        Catch ex As Exception
            pExecute = False
        End Try
    End Function
    ''' <summary>
    ''' Runs a non-query and returns True on success and False on any error; the connection is
    ''' closed again after a successful run.
    ''' </summary>
    Private Function Execute(ByVal Command As String) As Boolean
        Dim mCommand As New OleDb.OleDbCommand(Command, mConn)
        Try
            mConn.Close()
            mDBr.Close()
        Catch ex As Exception
        End Try
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If
        Try
            mConn.Open()
            mCommand.ExecuteNonQuery()
            mConn.Close()
            Execute = True
        Catch ex As Exception
            Execute = False
        End Try
    End Function
    ''' <summary>
    ''' Reads a text column from the current row of pDBr; a missing column, a DBNull value or no
    ''' current row all yield "".
    ''' </summary>
    Private Function pgetDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim Result As String = ""
        Try
            Result = pDBr.GetString(pDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                Result = Restore_Sonderzeichen(Result)
                ' Tabs are replaced only when markers are also restored; with
                ' SonderzeichenWiederherstellen False, TabsEntfernen has no effect.
                If TabsEntfernen Then
                    Result = Replace(Result, vbTab, " ")
                End If
            End If
        Catch ex As Exception
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Same as pgetDBText, reading from mDBr.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim Result As String = ""
        Try
            Result = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                Result = Restore_Sonderzeichen(Result)
                If TabsEntfernen Then
                    Result = Replace(Result, vbTab, " ")
                End If
            End If
        Catch ex As Exception
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the default Date value when the column is missing, is DBNull or is not a date.
    ''' </summary>
    Private Function pgetDBdatetime(ByVal Spaltenname As String) As Date
        Dim Result As Date = Nothing
        Try
            Result = pDBr.GetDateTime(pDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception
        End Try
        Return Result
    End Function
    Private Function getDBdatetime(ByVal Spaltenname As String) As Date
        Dim Result As Date = Nothing
        Try
            Result = mDBr.GetDateTime(mDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' CDbl accepts numbers and numeric strings; a column holding DBNull or a non-numeric string
    ''' throws and yields DefaultValue instead.
    ''' </summary>
    Private Function pgetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        Dim Result As Double = DefaultValue
        Try
            Result = (CDbl(pDBr.GetValue(pDBr.GetOrdinal(Spaltenname))))
        Catch ex As Exception
            Result = DefaultValue
        End Try
        Return Result
    End Function
    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        Dim Result As Double = DefaultValue
        Try
            Result = (CDbl(mDBr.GetValue(mDBr.GetOrdinal(Spaltenname))))
        Catch ex As Exception
            Result = DefaultValue
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Disposes the connection whenever it reaches Closed, so each Close in this region is followed
    ''' by Dispose.
    ''' </summary>
    Private Sub mConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles mConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            mConn.Dispose()
        End If
    End Sub
    Private Sub pConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles pConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            pConn.Dispose()
        End If
    End Sub
#End Region

#Region "Datenbank Formatierung"
    ''' <summary>
    ''' Encodes text for SQL storage: input is cut to 30000 characters, and listed characters become
    ''' "&lt;#code&gt;", e.g. "it's" becomes "it&lt;#39&gt;s". Markers are built only from "&lt;",
    ''' "#", digits and "&gt;", none of which are in the list, so they are never encoded again.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim xText As String = Text
        If Len(xText) > 30000 Then
            xText = Strings.Left(xText, 30000)
        End If
        Dim i As Double
        ' Working set in MB, e.g. 450 MB triggers RamMinimize before encoding.
        Dim mem_mb As Double = Math.Round((My.Application.Info.WorkingSet) / 1024 / 1024, 0)
        If mem_mb > 400 Then
            RamMinimize()
        End If
        Try
            If NurFehlerAbfangen = False Then
                ' CR LF pairs are converted first, so they become "<#13><#10>"; lone CR or LF
                ' characters are encoded later by the loop.
                If xText.Contains(vbCrLf) Then
                    xText = Replace(xText, vbCrLf, "<#13><#10>")
                End If
                If xText.Contains(vbNullChar) Then
                    xText = Replace(xText, vbNullChar, "")
                End If
                ' In full mode null characters were already dropped above, while the
                ' NurFehlerAbfangen branch keeps them as "<#0>".
                For i = 0 To 255
                    Select Case i
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If (xText.Contains(Chr(CInt(i)))) Then
                                xText = Replace(xText, Chr(CInt(i)), "<#" & Format(i) & ">")
                            End If
                    End Select
                Next i
            Else
                ' Light mode: only null characters and apostrophes are encoded; quotes, commas and
                ' control characters pass through unchanged.
                If InStr(xText, vbNullChar) > 0 Then xText = Replace(xText, vbNullChar, "<#0>")
                If InStr(xText, "'") > 0 Then xText = Replace(xText, "'", "<#39>")
            End If
            If LeerzeichenErhalten = False Then
                xText = Replace(xText, " ", "<#32>")
            End If
        Catch ex As Exception
            ' Any exception during encoding yields an empty string rather than partly encoded
            ' text.
            xText = ""
        End Try
        If MaxTextLaenge > 0 Then
            ' If a marker starts exactly at the limit it is dropped whole, e.g. limit 5 on
            ' "abcd<#39>" gives "abcd".
            If Mid(xText, MaxTextLaenge, 2) = "<#" Then xText = Strings.Left(xText, MaxTextLaenge - 1)
            xText = GB_Helper.GBFF.TextMaxLaenge(xText, MaxTextLaenge)
            ' Prüfung ob in der letzten Position ein Sonderzeichen getrennt sein könnte
            Dim x As Integer = InStrRev(xText, "<#")
            ' A trailing marker cut off by the length limit is removed, e.g. "ab<#3" or "ab<#"
            ' becomes "ab"; the Like test passes only when everything after "<#" is digits or
            ' empty.
            If x > 0 Then
                ' Das letze Sonderzeichen errechnen
                Dim y As Integer = InStr(x, xText, ">")
                ' Wenn das Sonderzeichen nicht kpl. im Text vorhanden ist, dann
                If y = 0 AndAlso Not (Mid(xText, x + 2) Like "*[!0-9]*") Then
                    ' Voher den Text abschneiden
                    xText = Strings.Left(xText, x - 1)
                End If
            End If
        End If
        Return xText
    End Function
    ''' <summary>
    ''' Performs exactly the same steps as Remove_Sonderzeichen, with identical parameters and
    ''' results.
    ''' </summary>
    Private Function Remove_Sonderzeichen2(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim xText As String = Text
        If Len(xText) > 30000 Then
            xText = Strings.Left(xText, 30000)
        End If
        Dim i As Double
        Dim mem_mb As Double = Math.Round((My.Application.Info.WorkingSet) / 1024 / 1024, 0)
        If mem_mb > 400 Then
            RamMinimize()
        End If
        Try
            If NurFehlerAbfangen = False Then
                If xText.Contains(vbCrLf) Then
                    xText = Replace(xText, vbCrLf, "<#13><#10>")
                End If
                If xText.Contains(vbNullChar) Then
                    xText = Replace(xText, vbNullChar, "")
                End If
                For i = 0 To 255
                    Select Case i
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If (xText.Contains(Chr(CInt(i)))) Then
                                xText = Replace(xText, Chr(CInt(i)), "<#" & Format(i) & ">")
                            End If
                    End Select
                Next i
            Else
                If InStr(xText, vbNullChar) > 0 Then xText = Replace(xText, vbNullChar, "<#0>")
                If InStr(xText, "'") > 0 Then xText = Replace(xText, "'", "<#39>")
            End If
            If LeerzeichenErhalten = False Then
                xText = Replace(xText, " ", "<#32>")
            End If
        Catch ex As Exception
            xText = ""
        End Try
        If MaxTextLaenge > 0 Then
            If Mid(xText, MaxTextLaenge, 2) = "<#" Then xText = Strings.Left(xText, MaxTextLaenge - 1)
            xText = GB_Helper.GBFF.TextMaxLaenge(xText, MaxTextLaenge)
            ' Prüfung ob in der letzten Position ein Sonderzeichen getrennt sein könnte
            Dim x As Integer = InStrRev(xText, "<#")
            If x > 0 Then
                ' Das letze Sonderzeichen errechnen
                Dim y As Integer = InStr(x, xText, ">")
                ' Wenn das Sonderzeichen nicht kpl. im Text vorhanden ist, dann
                If y = 0 AndAlso Not (Mid(xText, x + 2) Like "*[!0-9]*") Then
                    ' Voher den Text abschneiden
                    xText = Strings.Left(xText, x - 1)
                End If
            End If
        End If
        Return xText
    End Function
#End Region

End Class
