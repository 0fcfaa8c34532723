' Gives the settings form two parallel sets of database helpers, one working on mConn and its
' reader mDBr and one on pConn and pDBr, both filling in oConnConStr when their connection string
' is empty. QueryDB and pQueryDB open a reader and store it in the shared reader field, and the
' getDB and pgetDB readers then take column values from it by name, falling back to defaults on
' any error. Execute and pExecute close that reader and run a non-query on a freshly opened
' connection. Text travels through the database with selected characters written as "<#code>"
' markers by Remove_Sonderzeichen and turned back by Restore_Sonderzeichen, which getDBText
' applies by default. The file also builds the SuperTooltips for the form's buttons.
Option Explicit On


Imports System.Data.OleDb
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports GB_Helper
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs a SELECT on mConn and leaves the resulting reader in mDBr for getDBText, getDBdatetime
    ''' and getDBZahl; returns True only if Open and ExecuteReader both succeeded, otherwise False
    ''' with mDBr left as it was.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        Dim mCommand As OleDbCommand
        Dim Querry As Boolean = False

        mCommand = New OleDbCommand(QueryString, mConn)

        Try
            ' The connection is closed first so Open below never fails because it is already open;
            ' an error here is ignored.
            mConn.Close()
        Catch ex As Exception

        End Try
        ' The connection string is set from oConnConStr only when it is empty, which covers the
        ' first use.
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If
        Try
            mConn.Open()
            ' The connection is left open here because the reader needs it while rows are read.
            mDBr = mCommand.ExecuteReader
            Querry = True
        Catch ex As Exception

        End Try
        Return Querry

    End Function
    
    ''' <summary>
    ''' Same steps as QueryDB, but on pConn with the reader stored in pDBr for the pgetDB functions.
    ''' </summary>
    Private Function pQueryDB(ByVal QueryString As String) As Boolean
        Dim pCommand As OleDbCommand
        Dim Querry As Boolean = False

        pCommand = New OleDbCommand(QueryString, pConn)

        Try
            pConn.Close()
        Catch ex As Exception

        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try
            pConn.Open()
            pDBr = pCommand.ExecuteReader
            Querry = True
        Catch ex As Exception

        End Try
        Return Querry

    End Function

    ''' <summary>
    ''' Runs a non-query on pConn and returns True only if Open, ExecuteNonQuery and Close all
    ''' succeeded; any pending pDBr reader is ended first.
    ''' </summary>
    Private Function pExecute(ByVal Command As String) As Boolean
        Dim pCommand As OleDbCommand
        Dim Exec As Boolean

        pCommand = New OleDbCommand(Command, pConn)

        Try
            pConn.Close()

            ' This shares one Try with pConn.Close, so if closing the connection throws, the
            ' reader is not closed here.
            pDBr.Close()

        Catch ex As Exception

        End Try
        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If
        Try
            pConn.Open()

            pCommand.ExecuteNonQuery()

            ' The connection is closed again right after the command, so it is not kept open
            ' between calls.
            pConn.Close()
            Exec = True
        Catch ex As Exception
            Exec = False
        End Try
        Return Exec
    End Function

    ''' <summary>
    ''' Same steps as pExecute, but on mConn; calling it ends any reader a previous QueryDB left in
    ''' mDBr.
    ''' </summary>
    Private Function Execute(ByVal Command As String) As Boolean
        Dim mCommand As OleDbCommand
        Dim Exec As Boolean

        mCommand = New OleDbCommand(Command, mConn)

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
            Exec = True
        Catch ex As Exception
            Exec = False
        End Try
        Return Exec
    End Function

    ''' <summary>
    ''' Reads a string column of the current pDBr row by name; same rules as getDBText.
    ''' </summary>
    Private Function pgetDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim Content As String = ""

        Try
            Content = pDBr.GetString(pDBr.GetOrdinal(Spaltenname))

            If SonderzeichenWiederherstellen = True Then
                Content = Restore_Sonderzeichen(Content)

                If TabsEntfernen = True Then
                    Content = Replace(Content, vbTab, " ")
                End If

            End If
        Catch ex As Exception

        End Try

        Return Content
    End Function
    
    ''' <summary>
    ''' Any failure, such as an unknown column name, a DBNull value or a non-string column, yields
    ''' "" instead of an exception.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        Dim Content As String = ""

        Try
            Content = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))

            If SonderzeichenWiederherstellen = True Then
                Content = Restore_Sonderzeichen(Content)

                ' Tabs are replaced only when marker restoring is on, so TabsEntfernen = True with
                ' SonderzeichenWiederherstellen = False leaves tabs in place.
                If TabsEntfernen = True Then
                    Content = Replace(Content, vbTab, " ")
                End If

            End If
        Catch ex As Exception

        End Try

        Return Content
    End Function
    
    ''' <summary>
    ''' Returns New Date (the DateTime minimum) when the column is missing, null or not a date.
    ''' </summary>
    Private Function pgetDBdatetime(ByVal Spaltenname As String) As Date
        Dim dt As Date = New Date

        Try
            dt = pDBr.GetDateTime(pDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception

        End Try

        Return dt
    End Function
    
    ''' <summary>
    ''' Same as pgetDBdatetime, reading from mDBr instead of pDBr.
    ''' </summary>
    Private Function getDBdatetime(ByVal Spaltenname As String) As Date
        Dim dt As Date = New Date

        Try
            dt = mDBr.GetDateTime(mDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception

        End Try

        Return dt
    End Function
    
    Private Function pgetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0.0R) As Double
        Dim zahl As Double = DefaultValue

        Try
            ' GetValue returns an Object that is converted to Double implicitly; a DBNull or
            ' non-numeric value makes the conversion throw, so the caller's DefaultValue is
            ' returned.
            zahl = pDBr.GetValue(pDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception
            zahl = DefaultValue
        End Try

        Return zahl
    End Function
    
    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0.0R) As Double
        Dim zahl As Double = DefaultValue

        Try
            zahl = mDBr.GetValue(mDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception
            zahl = DefaultValue
        End Try

        Return zahl
    End Function
    
    ''' <summary>
    ''' Each transition of mConn to Closed, including the Close calls made by QueryDB and Execute,
    ''' disposes the connection object.
    ''' </summary>
    Private Sub mConn_StateChange(sender As Object, e As StateChangeEventArgs) Handles mConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            mConn.Dispose()
        End If
    End Sub
    
    Private Sub pConn_StateChange(sender As Object, e As StateChangeEventArgs) Handles pConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            pConn.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Escapes characters as "&lt;#code&gt;" markers before text is written to the database,
    ''' optionally turns spaces into markers, and optionally limits the length without leaving a
    ''' broken marker at the end.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional NurFehlerAbfangen As Boolean = False) As String
        Dim t As String = Text
        Dim r As Double
        Dim tt As Integer
        Dim i As Integer

        If NurFehlerAbfangen = False Then
            ' Every code from 0 to 255 is tested against the Case list, and each listed character
            ' found in the text is replaced by "<#" plus its code and ">".
            For r = 0 To 255
                Select Case r
                    Case _
                        0, _
                        1, _
                        2, _
                        3, _
                        4, _
                        5, _
                        6, _
                        7, _
                        8, _
                        9, _
                        10, _
                        11, _
                        12, _
                        13, _
                        14, _
                        15, _
                        16, _
                        17, _
                        18, _
                        19, _
                        20, _
                        21, _
                        22, _
                        23, _
                        24, _
                        25, _
                        26, _
                        27, _
                        28, _
                        29, _
                        30, _
                        31, _
                        34, _
                        39, _
                        42, _
                        91, _
                        93, _
                        127, _
                        129, _
                        141, _
                        143, _
                        144, _
                        157, _
                        44, _
                        39
                        If InStr(t, Chr(r)) > 0 Then
                            t = Replace(t, Chr(r), "<#" & Format(r) & ">")
                        End If

                End Select
            Next
        Else
            ' With NurFehlerAbfangen only two characters are escaped, for example an apostrophe
            ' becomes "<#39>".
            If InStr(t, Chr(0)) > 0 Then
                t = Replace(t, Chr(0), "<#0>")
            End If

            If InStr(t, "'") > 0 Then
                t = Replace(t, "'", "<#39>")
            End If
        End If

        If LeerzeichenErhalten = False Then
            t = Replace(t, " ", "<#32>")
        End If

        If MaxTextLaenge > 0 Then
            ' If a marker would begin exactly at the last allowed position, the text is first cut
            ' to MaxTextLaenge - 1 characters so that marker is dropped completely.
            If Mid(t, MaxTextLaenge, 2) = "<#" Then t = Strings.Left(t, MaxTextLaenge - 1)
            t = TextMaxLaenge(t, MaxTextLaenge)

            tt = InStrRev(t, "<#")

            If tt > 0 Then
                'Prüfen ob alles korrekt
                i = InStr(tt, t, ">")

                ' If the last "<#" has no closing ">" and is followed only by digits or by
                ' nothing, the partial marker is removed; for example "ab<#3" becomes "ab", while
                ' a complete "ab<#3>" is kept.
                If i = 0 AndAlso Not (Mid(t, tt + 2) Like "*[!0-9]*") Then
                    'nicht korrekt, abschneiden
                    t = Strings.Left(t, tt - 1)
                End If
            End If
        End If


        Return t
    End Function

    ''' <summary>
    ''' Turns "&lt;#code&gt;" markers back into characters: it repeatedly takes the first "&lt;#",
    ''' finds the next "&gt;", converts the digits between them with Val and replaces that marker
    ''' with Chr of the number.
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Restore_Sonderzeichen = Text
        Dim tReturn As String = Text

        Dim a As Integer
        Dim b As Integer
        Dim strNummer As String
        Dim i As Integer

        a = InStr(1, tReturn, "<#")

        While a > 0
            a = InStr(1, tReturn, "<#")

            If a > 0 Then
                ' The loop ends when no "<#" remains or when a "<#" has no ">" after it, so an
                ' unclosed marker stays as plain text.
                b = InStr(a + 1, tReturn, ">")

                If b <= 0 Then
                    Exit While
                End If

                ' Example: in "a<#39>b", a = 2 and b = 6, Mid gives "<#39>", and stripping the
                ' last character and then the first two leaves "39".
                strNummer = Mid(tReturn, a, b - a + 1)
                strNummer = Strings.Left(strNummer, Len(strNummer) - 1)
                strNummer = Strings.Right(strNummer, Len(strNummer) - 2)

                i = Val(strNummer)
                ' Replace handles every occurrence of the same marker at once, so each distinct
                ' code needs only one pass through the loop.
                tReturn = Replace(tReturn, "<#" & strNummer & ">", Chr(i))

            End If
        End While

        Return tReturn

    End Function
    
    ''' <summary>
    ''' Assigns localized tooltip texts, looked up by LangTxt number, to the navigation buttons and
    ''' the database page buttons.
    ''' </summary>
    Private Sub CreateSupertooltipps()

        CreateSuperTooltipp(btn_Allgemein, LangTxt(1316))
        CreateSuperTooltipp(btn_Darstellung, LangTxt(1317))

        CreateSuperTooltipp(btn_Archivieren, LangTxt(1318))
        CreateSuperTooltipp(btn_Datenbank, LangTxt(1319))
        CreateSuperTooltipp(btn_Erweitert, LangTxt(1320))
        CreateSuperTooltipp(btn_Hilfe, LangTxt(1321))

        'Datenbank
        CreateSuperTooltipp(btn_ClearAutoCompletes, LangTxt(1322))
        
        CreateSuperTooltipp(btn_LizAendern, LangTxt(1323))

        CreateSuperTooltipp(btn_DBVerschieben, LangTxt(1324))
        
        CreateSuperTooltipp(btn_DB_Optimierung, LangTxt(1325))

        CreateSuperTooltipp(btn_AndereDB, LangTxt(1326))

        CreateSuperTooltipp(btn_ResetSysIcons, LangTxt(1327))

        CreateSuperTooltipp(btn_ResetUserSetting, LangTxt(1328))
        
    End Sub
    
    ''' <summary>
    ''' Builds a SuperTooltip for any control passed as Object, using late binding to read its image
    ''' and shortcut text.
    ''' </summary>
    Private Sub CreateSuperTooltipp(ByVal c As Object, ByVal Text As String, Optional AuchGrosseBilder As Boolean = False)
        Dim Stt As SuperTooltipInfo = New SuperTooltipInfo

        With Stt
            If AuchGrosseBilder = False Then

                Try
                    If c.image IsNot Nothing Then
                        ' Images narrower than 50 pixels are shown in the tooltip; for example a
                        ' 24-pixel icon is used, while a 64-pixel image is replaced by Info_24.
                        If c.image.size.width < 50 Then
                            .BodyImage = c.image
                        Else
                            .BodyImage = My.Resources.Info_24
                        End If
                    Else
                        .BodyImage = My.Resources.Info_24
                    End If
                Catch ex As Exception
                    ' Controls without an image property raise an exception here, which also leads
                    ' to Info_24.
                    .BodyImage = My.Resources.Info_24
                End Try
            Else
                ' This branch has no Try, so a control without an image property makes the call
                ' throw.
                If c.image IsNot Nothing Then
                    .BodyImage = c.image
                Else
                    .BodyImage = My.Resources.Info_24
                End If
            End If

            .BodyText = Text

            .Color = CUsettings.ToolTipps.Color

            Dim shortcut As String = ""
            Try
                ' Controls without AlternateShortCutText leave shortcut empty, and then no footer
                ' is shown.
                shortcut = c.AlternateShortCutText
            Catch ex As Exception

            End Try
            If shortcut <> "" Then
                .FooterText = "[" & WP.LocalizeShortcutText(shortcut) & "]"
            Else
                .FooterText = ""
            End If

            .HeaderText = ""

            .HeaderVisible = False
        End With

        ' The tooltip has no header, and its color comes from the user's tooltip settings.
        SuperTooltip1.SetSuperTooltip(c, Stt)
    End Sub

End Class
