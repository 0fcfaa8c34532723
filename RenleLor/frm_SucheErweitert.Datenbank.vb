' Runs SQL through two OleDb connections, mConn and pConn, each paired with its own reader field,
' mDBr and pDBr, so two queries can be open side by side. QueryDB and pQueryDB close their
' connection, set oConnConStr if no connection string is set, open it and leave the reader open
' for the caller to read. Execute and pExecute run a non-query and close the connection again.
' Exceptions are swallowed, so failure shows only as False or an empty string.
Imports System.Text
Imports System.Drawing.Color
Imports DevComponents.DotNetBar

Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Returns True only when the reader was created; on False, mDBr keeps its previous value, so
    ''' callers must check the result before reading.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        Dim Ok As Boolean = False
        Dim Com As OleDb.OleDbCommand = New OleDb.OleDbCommand(QueryString, mConn)
        Try 'datenbankverbindung schliessen, falls sie für ein vorheriges szenario geöffnet wurde
            mConn.Close()
        Catch ex As Exception

        End Try
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If
        Try 'funktion versuchen

            ' The connection stays open after returning because mDBr needs it while rows are read.
            mConn.Open()
            mDBr = Com.ExecuteReader
            Ok = True
        Catch ex As Exception

        End Try
        Return Ok
    End Function
    ''' <summary>
    ''' Same steps as QueryDB on pConn and pDBr, leaving mConn and mDBr untouched.
    ''' </summary>
    Private Function pQueryDB(ByVal QueryString As String) As Boolean
        Dim Ok As Boolean = False
        Dim Com As OleDb.OleDbCommand = New OleDb.OleDbCommand(QueryString, pConn)
        Try 'datenbankverbindung schliessen, falls sie für ein vorheriges szenario geöffnet wurde
            pConn.Close()
        Catch ex As Exception

        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try 'funktion versuchen

            pConn.Open()
            pDBr = Com.ExecuteReader
            Ok = True
        Catch ex As Exception

        End Try
        Return Ok
    End Function
    Private Function pExecute(ByVal Command As String) As Boolean
        Dim Com As OleDb.OleDbCommand = New OleDb.OleDbCommand(Command, pConn)
        Try 'datenbankverbindung schliessen, falls sie für ein vorheriges szenario geöffnet wurde
            pConn.Close()
            ' Errors here are ignored, for example when pDBr has never been set.
            pDBr.Close()
        Catch ex As Exception

        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try '--------> Ausführung der DB-Abfrage
            pConn.Open()
            Com.ExecuteNonQuery() 'Ausführung der Anweisung
            pConn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function Execute(ByVal Command As String) As Boolean
        Dim Com As OleDb.OleDbCommand = New OleDb.OleDbCommand(Command, mConn)
        Try 'datenbankverbindung schliessen, falls sie für ein vorheriges szenario geöffnet wurde
            mConn.Close()
            mDBr.Close()
        Catch ex As Exception

        End Try
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If
        Try '--------> Ausführung der DB-Abfrage
            mConn.Open()
            Com.ExecuteNonQuery() 'Ausführung der Anweisung
            mConn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads a text column of the current pDBr row; a missing column or a DBNull value yields an
    ''' empty string. Tabs are replaced only when special characters are restored too.
    ''' </summary>
    Private Function pgetDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim ret As String = ""
        Try
            ret = pDBr.GetString(pDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen = True Then
                ret = Restore_Sonderzeichen(ret)
                If TabsEntfernen = True Then
                    ret = Replace(ret, Chr(9), " ")
                End If
            End If
        Catch ex As Exception

        End Try
        Return ret
    End Function

End Class
