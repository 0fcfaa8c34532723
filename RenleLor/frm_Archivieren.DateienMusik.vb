' Collects metadata for a scanned disk's folders and files and stores each entry as a
' "¦"-separated string in lists whose indexes match Liste_Ordner and Liste_Dateien.
' get_FileFolderInfos writes attribute letters and an Access-style modification timestamp for
' folders (Arr_FolderInfos), and adds the byte length for files (Arr_FileInfos). get_AudioInfos
' reads tags through AGenie for files with audio extensions within the size limits. It fills
' Arr_Musikdateien and Arr_SuchIndex and writes a search text file and a preview text file per
' track. Both loops pad their target lists before writing by index, stop when
' btn_EinlesenAbbrechen is disabled, and clear their Running_ flag when they finish.
Imports System.IO
Imports System.ComponentModel
Imports System.Management
Imports AudioDjStudio
Imports System.Text
Imports System.Math

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "FileFolder-Informationen"
    ''' <summary>
    ''' Builds one info string per entry of Liste_Ordner and Liste_Dateien, at the same index. Every
    ''' failure is swallowed, so a path that cannot be read still gets a record made of defaults
    ''' rather than being skipped.
    ''' </summary>
    Private Sub get_FileFolderInfos()
        If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_FF_Info.log", Format(Now, "g") & vbTab & "get_FileFolderInfos" & vbNewLine)
        ' Pads the list so that assigning Arr_FolderInfos(oi) below never indexes past its end.
        While Arr_FolderInfos.Count < Liste_Ordner.Count
            Arr_FolderInfos.Add("")
        End While
        Dim fio As IO.DirectoryInfo
        For oi = 0 To Liste_Ordner.Count - 1
            If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_" & Format(oi, "000000000") & "_FF_Info.log", Format(Now, "g") & vbTab & "Ordnerinfo: " & Liste_Ordner(oi) & vbNewLine)

            ' Reset on each pass, so a path the constructor rejects leaves Nothing here instead of
            ' the previous folder's object.
            fio = Nothing
            Try
                fio = New IO.DirectoryInfo(Liste_Ordner(oi))
            Catch ex As Exception

            End Try

            Dim Attr As String = ""
            ' Sentinel date. Datum_zu_AccessString turns any date not later than this into
            ' "#1/1/1001#", so unreadable folders get a fixed placeholder.
            Dim Lwt As Date = #1/1/1001#
            If Not fio Is Nothing Then
                'Attribute bestimmen
                With fio
                    ' Each flag is read in its own Try so one failing read does not lose the
                    ' others. Letters always come in the order A C E H R S T, e.g. an archived
                    ' read-only folder gives "AR".
                    Try
                        If .Attributes And IO.FileAttributes.Archive Then Attr = Attr & "A"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.Compressed Then Attr = Attr & "C"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.Encrypted Then Attr = Attr & "E"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.Hidden Then Attr = Attr & "H"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.ReadOnly Then Attr = Attr & "R"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.System Then Attr = Attr & "S"
                    Catch ex As Exception

                    End Try
                    Try
                        If .Attributes And IO.FileAttributes.Temporary Then Attr = Attr & "T"
                    Catch ex As Exception

                    End Try

                    'letzte Modifikation
                    Try
                        Lwt = .LastWriteTime
                    Catch ex As Exception

                    End Try
                End With
            End If

            Dim Mod_Datum_sql As String = ""
            Try
                Mod_Datum_sql = Datum_zu_AccessString(Lwt)
            Catch ex As Exception

            End Try
            ' Only reached when the conversion threw; otherwise the function already returns its
            ' own placeholder.
            If Mod_Datum_sql = "" Then Mod_Datum_sql = "#1/1/1001 00:00:00#"

            ' Checks again that slot oi exists right before the write.
            If oi > Arr_FolderInfos.Count - 1 Then Arr_FolderInfos.Add("")
            While Arr_FolderInfos.Count < Liste_Ordner.Count
                Arr_FolderInfos.Add("")
            End While
            Try
                ' Folder record layout: attribute letters, "¦", Access date literal.
                Arr_FolderInfos(oi) = Attr & "¦" & Mod_Datum_sql
            Catch ex As Exception

            End Try
            ' The same counter is increased by the file loop below, so it counts folders and files
            ' together.
            Info_Anz_OrdnerDateien += 1
            If btn_EinlesenAbbrechen.Enabled = False Then Exit For

            ' Working set converted to MB; above 400 MB memory is released. For folders this check
            ' runs on every pass, for files only once after the loop.
            If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then
                'RAM-Reserven freimachen
                RamMinimize()
            End If

        Next

        'Dateiinfos ergänzen
        If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_DiF_Info.log", Format(Now, "g") & vbTab & "Dateiinfos" & vbNewLine)
        While Arr_FileInfos.Count < Liste_Dateien.Count
            Arr_FileInfos.Add("")
        End While
        For di = 0 To Liste_Dateien.Count - 1
            ' The IcCount.nfo file in this disk's session folder is blanked rather than removed,
            ' so later indexes stay aligned. Blank entries keep an empty record in Arr_FileInfos
            ' and are skipped by get_AudioInfos.
            If LCase(Liste_Dateien(di)) = LCase(SessionTemp & currDiskID & "\IcCount.nfo") Then
                'ist die Iconcount-Datei => weg damit
                Liste_Dateien(di) = ""
            End If

            If Liste_Dateien(di) <> "" Then
                If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_" & Format(di, "000000000") & "_FLI_Info.log", Format(Now, "g") & vbTab & "Dateiinfo: " & Liste_Dateien(di) & vbNewLine)
                Dim fii As FileInfo = Nothing
                Try
                    fii = New IO.FileInfo(Liste_Dateien(di))
                Catch ex As Exception

                End Try

                Dim Attr As String = ""
                Dim Time_sql As String = ""

                If Not fii Is Nothing Then
                    With fii
                        'Attribute bestimmen
                        Try
                            If .Attributes And IO.FileAttributes.Archive Then Attr = Attr & "A"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.Compressed Then Attr = Attr & "C"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.Encrypted Then Attr = Attr & "E"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.Hidden Then Attr = Attr & "H"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.ReadOnly Then Attr = Attr & "R"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.System Then Attr = Attr & "S"
                        Catch ex As Exception

                        End Try
                        Try
                            If .Attributes And IO.FileAttributes.Temporary Then Attr = Attr & "T"
                        Catch ex As Exception

                        End Try

                        'letzte Modifikation
                        Try
                            ' If fii is Nothing or the read fails, Time_sql stays empty and gets
                            ' the placeholder below.
                            Time_sql = Datum_zu_AccessString(.LastWriteTime)
                        Catch ex As Exception

                        End Try
                    End With
                End If

                If Time_sql = "" Then Time_sql = "#1/1/1001 00:00:00#"
                If di > Arr_FileInfos.Count - 1 Then Arr_FileInfos.Add("")

                ' Stays 0 when fii is Nothing, because reading Length then throws and the
                ' exception is caught.
                Dim DLength As Double = 0
                Try
                    DLength = fii.Length
                Catch ex As Exception

                End Try

                Try
                    ' The format prints the whole byte count without separators, e.g. 1536 bytes
                    ' gives "1536". The record is then attributes¦date¦length.
                    Arr_FileInfos(di) = Attr & "¦" & Time_sql & "¦" & Format(DLength, "#######################0")

                Catch ex As Exception

                End Try
                Info_Anz_OrdnerDateien += 1

            End If

            ' Placed outside the blank-entry check, so cancelling takes effect on blanked entries
            ' too.
            If btn_EinlesenAbbrechen.Enabled = False Then Exit For

        Next

        If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then
            'RAM-Reserven freimachen
            RamMinimize()
        End If

        If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_FF_Info.log", Format(Now, "g") & vbTab & "get_FileFolderInofs durch" & vbNewLine)

        ' Clears the running flag only after both loops, including after an early exit.
        Running_FileFolder = False
    End Sub

    ''' <summary>
    ''' Builds a US-order Access date literal with a 12-hour clock, e.g. 14:05:09 becomes "02:05:09
    ''' PM" after the month/day/year part.
    ''' </summary>
    Private Function Datum_zu_AccessString(ByVal Datum As Date) As String

        ' Returned unchanged for dates on or before the sentinel used by get_FileFolderInfos.
        Dim erg As String = "#1/1/1001#"
        'Datum zu String
        If Datum > #1/1/1001# Then
            Dim sDTA As String
            'Datum
            sDTA = "#" & Format(Datum.Month, "#0") & "/"
            sDTA = sDTA & Format(Datum.Day, "#0") & "/"
            sDTA = sDTA & Format(Datum.Year, "0000") & " "
            'Zeit
            Dim lStD As Integer = Datum.Hour
            ' Only hours 13 to 23 are shifted. Hour 0 stays "00" with AM, and hour 12 stays "12"
            ' with PM.
            If lStD > 12 Then lStD = lStD - 12
            sDTA = sDTA & Format(lStD, "00") & ":"
            sDTA = sDTA & Format(Datum.Minute, "00") & ":"
            sDTA = sDTA & Format(Datum.Second, "00") & " "
            ' PM whenever the 24-hour value is 12 or more.
            If Val(Format(Datum.Hour, "00")) > 11 Then
                sDTA = sDTA & "PM#"
            Else
                sDTA = sDTA & "AM#"
            End If
            erg = sDTA
        End If

        Return erg
    End Function
#End Region

    ''' <summary>
    ''' Reads audio tags for qualifying files in Liste_Dateien. Results go into Arr_Musikdateien and
    ''' Arr_SuchIndex at the same index as the source file. Every failure is swallowed, and any
    ''' field that could not be read is left empty.
    ''' </summary>
    Private Sub get_AudioInfos()

        While Arr_Musikdateien.Count < Liste_Dateien.Count
            Try
                Arr_Musikdateien.Add("")
            Catch ex As Exception

            End Try
        End While

        While Arr_SuchIndex.Count < Liste_Dateien.Count
            Try
                Arr_SuchIndex.Add("")
            Catch ex As Exception

            End Try
        End While


        For Di = 0 To Liste_Dateien.Count - 1

            ' The extension is the text after the last dot. Names without a dot, and blanked
            ' entries, give UBound 0 and are skipped.
            Dim test() As String = Split(Liste_Dateien(Di), ".")
            If UBound(test) > 0 Then
                Select Case Trim(LCase(test(UBound(test))))
                    Case "aac", "ape", "flac", "monkey", "mp3", "ogg", "wav", "wma", "mp4", "m4a"

                        ' iSize is an Integer, so a length beyond its range throws during the
                        ' assignment and leaves 0. minSize_ID3 is in kilobytes, e.g. 100 means at
                        ' least 102400 bytes.
                        Dim iSize As Integer = 0
                        Try
                            Dim fig As New FileInfo(Liste_Dateien(Di))

                            iSize = fig.Length
                        Catch ex As Exception

                        End Try

                        '1.Dateityp ok
                        '2. grösser als Vorgabe
                        '3. max Fehlerfrei sizecheck
                        If iSize >= CUsettings.Archivieren.minSize_ID3 * 1024 And iSize <= MaxFileSize Then

                            If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then
                                'RAM-Reserven freimachen
                                RamMinimize()
                            End If


                            ' Records the file currently being analysed in PreviewFilename.
                            PreviewFilename = Liste_Dateien(Di)

                            If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_A_Info.log", Format(Now, "g") & vbTab & "get_AudioInfos: " & Liste_Dateien(Di) & vbNewLine)

                            ' All tag, bitrate and duration reads below come after this call on
                            ' the same AGenie object.
                            AGenie.AUDIOAnalyzeFile(Liste_Dateien(Di))

                            Dim sAudioAlbum As String = ""
                            Dim sAudioArtist As String = ""
                            Dim sAudioGenre As String = ""
                            Dim sAudioTitle As String = ""
                            Dim sAudioTrack As String = ""
                            Dim sAudioYear As String = ""
                            Dim sAudioBitrate As String = ""
                            Dim sAudioDuration As String = ""

                            ' For WAV files no tags or bitrate are read; only the duration is
                            ' filled in.
                            If Trim(LCase(test(UBound(test)))) <> "wav" Then

                                Try
                                    sAudioAlbum = AGenie.AUDIOAlbum
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioArtist = AGenie.AUDIOArtist
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioGenre = AGenie.AUDIOGenre
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioTitle = AGenie.AUDIOTitle
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioTrack = AGenie.AUDIOTrack
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioYear = AGenie.AUDIOYear
                                Catch ex As Exception

                                End Try
                                Try
                                    sAudioBitrate = Format(AGenie.AUDIOGetBitrate, "###,###,###,##0")
                                Catch ex As Exception

                                End Try
                            End If
                            Try
                                ' The duration is rounded to whole seconds first, e.g. 245.4 gives
                                ' "4:05".
                                sAudioDuration = SekundenZuMinutenSekunden(CInt(AGenie.AUDIOGetDuration))
                            Catch ex As Exception

                            End Try

                            ' Pads again right before the indexed writes below.
                            While Arr_Musikdateien.Count < Liste_Dateien.Count
                                Arr_Musikdateien.Add("")
                            End While

                            While Arr_SuchIndex.Count < Liste_Dateien.Count
                                Arr_SuchIndex.Add("")
                            End While

                            ' Eight fields in this fixed order: album, artist, genre, title,
                            ' track, year, bitrate, duration.
                            Arr_Musikdateien(Di) = sAudioAlbum & "¦" & sAudioArtist & "¦" & sAudioGenre & "¦" & sAudioTitle & "¦" & sAudioTrack & "¦" & sAudioYear & "¦" & sAudioBitrate & "¦" & sAudioDuration

                            Try
                                ' The search text holds album, artist, genre and title, and is
                                ' named by the file's index under the disk's "s" folder in
                                ' SessionTemp.
                                File.WriteAllText(SessionTemp & currDiskID & "\s\" & Format(Di, "###########0") & ".txt", Remove_Sonderzeichen(sAudioAlbum & " " & sAudioArtist & " " & sAudioGenre & " " & sAudioTitle, True, 60000, False), Encoding.Unicode)
                            Catch ex As Exception

                            End Try
                            ' Stores the relative path of that search file, without its ".txt"
                            ' extension.
                            Arr_SuchIndex(Di) = currDiskID & "\s\" & Format(Di, "###########0")

                            Info_Anz_MusikDateien += 1

                            'preview
                            Dim Preview As String = LangTxt(1001) & vbTab & sAudioAlbum & vbNewLine & _
                                LangTxt(1002) & vbTab & sAudioArtist & vbNewLine & _
                                LangTxt(1003) & vbTab & sAudioTitle & vbNewLine & _
                                LangTxt(1004) & vbTab & sAudioGenre & vbNewLine & _
                                LangTxt(1005) & vbTab & sAudioTrack & vbNewLine & _
                                LangTxt(1006) & vbTab & sAudioYear & vbNewLine & _
                                LangTxt(1007) & vbTab & sAudioBitrate & " kbps" & vbNewLine & _
                                LangTxt(1008) & vbTab & sAudioDuration & vbNewLine

                            ' Groups previews into subfolders of about 1000. CInt rounds the
                            ' quotient, e.g. index 1499 goes to "1\" and 1501 goes to "2\".
                            Dim PreviewSubFolder As String = Format(CInt(Di / 1000), "########0") & "\"

                            If Not Directory.Exists(PreviewFolder & PreviewSubFolder) Then
                                Try
                                    Directory.CreateDirectory(PreviewFolder & PreviewSubFolder)
                                Catch ex As Exception

                                End Try
                            End If

                            Try
                                File.WriteAllText(PreviewFolder & PreviewSubFolder & Format(Di, "###########0") & ".txt", Preview, Encoding.Unicode)
                            Catch ex As Exception

                            End Try

                            ' This check is reached only for processed audio files. Cancel_Audios
                            ' below is checked on every pass.
                            If btn_EinlesenAbbrechen.Enabled = False Then Exit For

                        End If

                End Select
            End If

            If Cancel_Audios Then Exit For
        Next

        ' Clears the running flag and marks the audio pass as done, whether or not the loop was
        ' cancelled.
        Running_Musikdateien = False
        Done_Musik = True

    End Sub

    ''' <summary>
    ''' Counts whole minutes by repeated subtraction, e.g. 125 seconds gives 2 minutes, 5 left,
    ''' "2:05". Values under 60 give "0:" and the seconds.
    ''' </summary>
    Private Function SekundenZuMinutenSekunden(ByVal Sekunden As Double) As String
        Dim Restsekunden As Double = Sekunden
        Dim Minuten As Double = 0
        Do While Restsekunden >= 60
            Minuten += 1
            Restsekunden -= 60
        Loop
        Return Format(Minuten, "###,##0") & ":" & Format(Restsekunden, "00")
    End Function

End Class
