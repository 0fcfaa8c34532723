' Pauses and resumes the form's background threads on system events, and gives the form its OleDb
' database access plus the `<#n>` placeholder encoding for text. `QueryDB` opens `mConn` and
' leaves its reader in the shared field `mDBr`; `getDBText` and `getDBZahl` then read columns from
' that reader's current row. `Execute` closes the connection and that reader before running a
' non-query, so it ends any read still in progress. `Remove_Sonderzeichen` swaps chosen characters
' for `<#n>` placeholders, and `Restore_Sonderzeichen` turns them back, as `getDBText` does by
' default.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Metro
Imports System
Imports C1.Win.C1FlexGrid
Imports System.Data
Imports System.Data.OleDb
Imports GB_Helper.Ordner_Hilfsfunktionen
Imports GB_Helper.MDAC_Helper
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Threading
Imports GB_Helper.BetriebssystemInfo

Partial Public Class frmMain

    Inherits DevComponents.DotNetBar.Office2007RibbonForm
#Region "Windows Form Designer generated code "
#End Region '' Windows Form Designer generated code 


#Region "Power Handler..."
    Private Sub DisplaySettingsChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DisplaySettingsChanging(sender As Object, e As EventArgs)

    End Sub

    Private Sub EventsThreadShutdown(sender As Object, e As EventArgs)

    End Sub

    Private Sub InstalledFontsChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub PaletteChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' A suspend raises the shared cancel flag, and a resume calls `StartTheThreads`.
    ''' </summary>
    Private Sub PowerModeChanged(sender As Object, e As Microsoft.Win32.PowerModeChangedEventArgs)
        Select Case e.Mode
            Case Microsoft.Win32.PowerModes.Suspend
                StopTheThreads()
            Case Microsoft.Win32.PowerModes.Resume
                StartTheThreads()
        End Select
    End Sub

    Private Sub SessionEnded(sender As Object, e As Microsoft.Win32.SessionEndedEventArgs)

    End Sub

    Private Sub SessionEnding(sender As Object, e As Microsoft.Win32.SessionEndingEventArgs)

    End Sub

    ''' <summary>
    ''' Locking the session stops the threads and unlocking starts them again, the same way as sleep
    ''' and wake.
    ''' </summary>
    Private Sub SessionSwitch(sender As Object, e As Microsoft.Win32.SessionSwitchEventArgs)
        Select Case e.Reason
            Case Microsoft.Win32.SessionSwitchReason.SessionLock
                StopTheThreads()
            Case Microsoft.Win32.SessionSwitchReason.SessionUnlock
                StartTheThreads()
        End Select
    End Sub

    Private Sub TimeChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TimerElapsed(sender As Object, e As Microsoft.Win32.TimerElapsedEventArgs)

    End Sub

    ''' <summary>
    ''' Every user preference change causes a restart, with a 500 ms pause on the UI thread between
    ''' raising the cancel flag and starting again.
    ''' </summary>
    Private Sub UserPreferenceChanged(sender As Object, e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        StopTheThreads()
        Thread.Sleep(500)
        StartTheThreads()
    End Sub

    Private Sub UserPreferenceChanging(sender As Object, e As Microsoft.Win32.UserPreferenceChangingEventArgs)

    End Sub

    ''' <summary>
    ''' This only sets `CancelAllThreads`; nothing here waits for any thread to finish.
    ''' </summary>
    Private Sub StopTheThreads()
        CancelAllThreads = True
    End Sub
#End Region


    ''' <summary>
    ''' Returns True only if the reader was created, and leaves `mConn` open so that `mDBr` stays
    ''' readable until the next `QueryDB` or `Execute` closes the connection.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        Dim xRet As Boolean = False

        If AllowULog Then WP.AddToUserActionLog("DB-Query", QueryString)

        ' Errors from closing the previous connection are swallowed, so a query runs whatever
        ' state the connection was left in.
        Try
            ' Eventuell vorhandene alte Connection schließen...
            mConn.Close()
        Catch ex As Exception
        End Try

        ' ggf. die Connection neu öffnen
        If mConn.ConnectionString = "" Then mConn.ConnectionString = oConnConStr

        Dim myCommand As New OleDbCommand(QueryString, mConn)
        Try
            mConn.Open()

            ' On failure, `mDBr` keeps whatever reader it held before.
            mDBr = myCommand.ExecuteReader()

            xRet = True
        Catch ex As Exception
            ' Errors are logged only when session error logging is on; otherwise the caller just
            ' gets False.
            If GlobalSettings.WriteSessionErrorLog Then
                WP.AddToErrorLog("DB-Query Error", Err.Description, QueryString)
            End If
        End Try

        QueryDB = xRet
    End Function

    ''' <summary>
    ''' Runs a statement without results and returns True on success; the connection is closed again
    ''' only on that success path.
    ''' </summary>
    Private Function Execute(ByVal Command As String) As Boolean
        If AllowULog Then WP.AddToUserActionLog("DB-Execute", Command)

        Dim myCommand As OleDbCommand
        Dim xRet As Boolean

        ' Both closes share one Try, so if closing `mConn` throws, `mDBr.Close` is skipped; a
        ' missing reader is also caught here.
        Try
            mConn.Close()
            mDBr.Close()
        Catch ex As Exception
        End Try

        ' ggf. die Connection neu öffnen
        If mConn.ConnectionString = "" Then mConn.ConnectionString = oConnConStr

        myCommand = New OleDbCommand(Command, mConn)
        Try
            mConn.Open()

            myCommand.ExecuteNonQuery()

            mConn.Close()

            xRet = True
        Catch ex As Exception
            xRet = False
            If GlobalSettings.WriteSessionErrorLog Then
                WP.AddToErrorLog("DB-Execute Error", Err.Description, Command)
            End If
        End Try

        Execute = xRet
    End Function

    ''' <summary>
    ''' Reads a string column of the current `mDBr` row and returns "" for any error, such as an
    ''' unknown column, a NULL, or a non-string type.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim DBStr As String = ""
        Try
            DBStr = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen = True Then
                DBStr = Restore_Sonderzeichen(DBStr)
                ' Tabs are replaced only when restoring is also on, because this check sits inside
                ' that branch.
                If TabsEntfernen = True Then
                    DBStr = Replace(DBStr, vbTab, " ")
                End If
            End If
        Catch ex As Exception

        End Try
        getDBText = DBStr
    End Function
    ''' <summary>
    ''' Gives `DefaultValue` when the value is NULL or not convertible; e.g. a NULL column with
    ''' `DefaultValue` -1 returns -1.
    ''' </summary>
    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        Dim DBvar As Double = DefaultValue
        Try
            DBvar = CDbl(mDBr.GetValue(mDBr.GetOrdinal(Spaltenname)))
        Catch ex As Exception
            DBvar = DefaultValue
        End Try
        getDBZahl = DBvar
    End Function

    ''' <summary>
    ''' Replaces each listed character with `&lt;#code&gt;`, e.g. "O'Neil" becomes
    ''' "O&lt;#39&gt;Neil". Neither "&lt;" nor "#" is in the list, so placeholders already written
    ''' are never re-encoded.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        ' Self-made-Crypting: einfach alle "Problematischen" Zeichen aus dem String entfernen und gegen Platzhalter austauschen
        Dim mText As String = Text
        Dim I As Double

        If NurFehlerAbfangen = False Then
            For I = 0 To 255
                Select Case I
                    Case 171
                        ' Code 171 becomes a line-break placeholder pair only in WP41 import mode;
                        ' otherwise it is left unchanged.
                        If WP41Importer Then
                            ' Zeilenumbrüche beibehalten, indem sie durch <#13><#10> ersetzt werden
                            mText = Replace(mText, Chr(CInt(I)), "<#13><#10>")
                        End If

                    Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                        ' Es wurden manchmal Ascii-Zeichen 127 &  157 in Keywords bzw. in der ID gefunden, die Views zerschiessen
                        If InStr(mText, Chr(CInt(I))) > 0 Then
                            mText = Replace(mText, Chr(CInt(I)), "<#" & Format(I) & ">")
                        End If
                End Select
            Next
        Else
            ' In error-only mode, just NUL and the apostrophe are encoded.
            If InStr(mText, Chr(0)) > 0 Then
                mText = Replace(mText, Chr(0), "<#0>")
            End If

            If InStr(mText, "'") > 0 Then
                mText = Replace(mText, "'", "<#39>")
            End If
        End If

        If LeerzeichenErhalten = False Then
            mText = Replace(mText, " ", "<#32>")
        End If

        ' Keeps a length limit from leaving half a placeholder. With `MaxTextLaenge` 7,
        ' "abcdef<#39>" has "<#" at position 7 and is cut to "abcdef".
        If MaxTextLaenge > 0 Then
            If Mid(mText, MaxTextLaenge, 2) = "<#" Then mText = Strings.Left(mText, MaxTextLaenge - 1)
            mText = GB_Helper.GBFF.TextMaxLaenge(mText, MaxTextLaenge)

            Dim StartPos As Integer = InStrRev(mText, "<#", -1)
            Dim EndePos As Integer

            ' A last "<#" with no ">" and only digits after it is dropped, e.g. "abcdef<#3"
            ' becomes "abcdef".
            If StartPos > 0 Then
                EndePos = InStr(StartPos, mText, ">")
                If EndePos = 0 AndAlso Not (Mid(mText, StartPos + 2) Like "*[!0-9]*") Then
                    mText = Strings.Left(mText, StartPos - 1)
                End If
            End If
        End If

        Remove_Sonderzeichen = mText
    End Function

    ''' <summary>
    ''' Turns `&lt;#n&gt;` placeholders back into characters, e.g. "O&lt;#39&gt;Neil" becomes
    ''' "O'Neil" and "&lt;#13&gt;&lt;#10&gt;" becomes CR LF.
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Dim mText As String
        Dim mNumStr As String

        Dim iAsciiNum As Integer
        Dim mPos1 As Integer
        Dim mPos2 As Integer
        Dim mRetText As String = Text

        mText = Text

        mPos1 = InStr(1, mText, "<#")

        ' Decodes the first placeholder each pass; a "<#" with no later ">" ends the loop and
        ' leaves the rest as it is.
        While mPos1 > 0
            mPos1 = InStr(1, mText, "<#")
            If mPos1 > 0 Then
                mPos2 = InStr(mPos1 + 1, mText, ">")
                If mPos2 > 0 Then
                    mNumStr = Mid(mText, mPos1, mPos2 - mPos1 + 1)

                    ' letztes ">" löschen
                    mNumStr = Strings.Left(mNumStr, Len(mNumStr) - 1)

                    ' die ersten beiden Characters "<#" wegschneiden
                    mNumStr = Strings.Right(mNumStr, Len(mNumStr) - 2)

                    ' `Val` reads only leading digits, so a non-numeric placeholder such as "<#x>"
                    ' decodes to `Chr(0)`.
                    iAsciiNum = CInt(Val(mNumStr))

                    ' Every occurrence of this exact placeholder is replaced at once, so each
                    ' distinct code is parsed only once.
                    mText = Replace(mText, "<#" & mNumStr & ">", Chr(iAsciiNum))
                Else
                    Exit While
                End If
            End If
        End While

        mRetText = mText

        Restore_Sonderzeichen = mRetText

    End Function

    ''' <summary>
    ''' Each close in `QueryDB` or `Execute` raises this event with Closed, so the connection is
    ''' also disposed. The same `mConn` object is then reopened on the next call after its
    ''' connection string is checked.
    ''' </summary>
    Private Sub mConn_StateChange(sender As Object, e As Data.StateChangeEventArgs) Handles mConn.StateChange
        If e.CurrentState = Data.ConnectionState.Closed Then
            mConn.Dispose()
        End If
    End Sub
End Class
