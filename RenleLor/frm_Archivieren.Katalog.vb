' Finishes the scan of one disk and turns the collected data into catalog output. It maps file and
' folder paths from the session temp copy back to the scanned drive and builds a folder tree in
' Tree_Directories. It then writes SQL INSERT text: one DiskList row for the disk and one
' DiskFiles row per file. Per-file metadata sits in parallel ArrayLists indexed like
' Liste_Dateien, covering file info, pictures, music, office documents, text, PDF and search
' index; each is padded to Liste_Dateien's length before use and cleared entry by entry
' afterwards. The previews and the .lst files are packed into two encrypted zip archives, and the
' method waits for Progress.nfo to read Fertig before switching the form to its acceptance panel.
Imports DevComponents.DotNetBar
Imports ExifLib
Imports System.Security.Principal
Imports SubtitleFinder_KURZ
Imports System.Text
Imports System.IO
Imports Microsoft.Win32
Imports System.Management
Imports Xceed.Compression.Formats
Imports System.Xml.Xsl
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Math
Imports RenleLor.Catalog
Imports XP_Nav

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs on the UI thread and calls DoEvents between steps so labels and the progress bar
    ''' repaint during long loops; it expects Liste_Dateien, Liste_Ordner, currDiskID and currLW to
    ''' be filled already.
    ''' </summary>
    Private Sub EndgueltigeInfos_Erstellen()
        ' Each debug entry goes to its own file named by the current time down to ten-thousandths
        ' of a second, so repeated calls do not append to one shared log.
        If DebugInfo = True Then
            File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_EE_Info.log", Format(Now, "g") & vbTab & "EndgueltigeInfos_Erstellen" & vbNewLine)
        End If

        lbl_currFilename.Text = ""
        lbl_Info_Einlesen.Text = GB_Helper.LangTxt(1009) '"Letzte Arbeiten laufen ..."

        ' In gadget mode the small status label shows the same text as the main label.
        If FrmIsGadget = True Then
            lbl_GadgetInfo.Text = GB_Helper.LangTxt(1009) '"Letzte Arbeiten laufen ..."
            My.Application.DoEvents()
        End If


        lbl_Info_Einlesen.Refresh()
        My.Application.DoEvents()

        RamMinimize()


        ' The cancel button is hidden here, and nothing below checks for cancellation.
        btn_EinlesenAbbrechen.Visible = False

        Dim StrBezeichnung As String = ""

        ' Paths inside the session temp copy of this disk (SessionTemp & currDiskID) are mapped
        ' back to the scanned drive, case-insensitively. For example, with SessionTemp C:\T\, disk
        ' ID 7 and currLW E:, C:\T\7\docs\a.txt becomes E:\docs\a.txt.
        For i = 0 To Liste_Dateien.Count - 1
            ' Any failure leaves this entry as it was and the loop moves on to the next one.
            Try
                If LCase(Strings.Left(Liste_Dateien(i), Len(GB_Helper.SessionTemp & currDiskID))) = LCase(GB_Helper.SessionTemp & currDiskID) Then
                    Dim lst_tmp As String = Strings.Right(Liste_Dateien(i), Len(Liste_Dateien(i)) - Len(GB_Helper.SessionTemp & currDiskID))
                    If Strings.Left(lst_tmp, 1) <> "\" Then
                        lst_tmp = "\" & lst_tmp
                    End If
                    lst_tmp = currLW & lst_tmp

                    ' A trailing .UnpackError marker is removed so the catalog records the plain
                    ' file name.
                    If Strings.Right(lst_tmp, Len(".UnpackError")) = ".UnpackError" Then lst_tmp = Strings.Left(lst_tmp, Len(lst_tmp) - Len(".UnpackError"))

                    Liste_Dateien(i) = lst_tmp
                End If

                ' The marker is stripped again for every entry, including those outside the temp
                ' copy; the length check keeps a name that is exactly .UnpackError from becoming
                ' empty.
                If Len(Liste_Dateien(i)) > Len(".UnpackError") Then
                    If Strings.Right(Liste_Dateien(i), Len(".UnpackError")) = ".UnpackError" Then
                        Liste_Dateien(i) = Strings.Left(Liste_Dateien(i), Len(Liste_Dateien(i)) - Len(".UnpackError"))
                    End If
                End If


            Catch ex As Exception

            End Try
        Next

        ' Folders that no longer exist, checked on the path as collected, are blanked. Existing
        ' ones are mapped like files and always end with a backslash, so C:\T\7\docs becomes
        ' E:\docs\.
        For i = 0 To Liste_Ordner.Count - 1
            Try
                Dim lst_Tmp As String = ""
                If IO.Directory.Exists(Liste_Ordner(i)) = True Then
                    If LCase(Strings.Left(Liste_Ordner(i), Len(GB_Helper.SessionTemp & currDiskID))) = LCase(GB_Helper.SessionTemp & currDiskID) Then
                        lst_Tmp = Strings.Right(Liste_Ordner(i), Len(Liste_Ordner(i)) - Len(GB_Helper.SessionTemp & currDiskID))
                        If Strings.Left(lst_Tmp, 1) <> "\" Then
                            lst_Tmp = "\" & lst_Tmp
                        End If
                        lst_Tmp = currLW & lst_Tmp
                    Else
                        lst_Tmp = Liste_Ordner(i)
                    End If
                    If Strings.Right(lst_Tmp, 1) <> "\" Then
                        lst_Tmp &= "\"
                    End If

                    ' Recycle-bin paths, System Volume Information, and the program's temp,
                    ' session temp, database and cache folders are blanked by case-insensitive
                    ' substring match, so they get neither a tree node nor a folder entry.
                    If LCase(lst_Tmp).Contains(LCase("RECYCLE")) = True Or LCase(lst_Tmp).Contains(LCase("System Volume Information")) = True Or LCase(lst_Tmp).Contains(LCase(GB_Helper.GBFF.TempPath)) = True Or LCase(lst_Tmp).Contains(LCase(GB_Helper.SessionTemp)) = True Or LCase(lst_Tmp).Contains(LCase(GlobalSettings.Ordner_Datenbank)) = True Or LCase(lst_Tmp).Contains(LCase(CacheOrdner)) = True Then
                        lst_Tmp = ""
                    End If

                    If lst_Tmp <> "" Then

                    End If
                Else
                    lst_Tmp = ""
                End If

                ' Blank entries stay in the list so indexes keep lining up; later loops skip them.
                Liste_Ordner(i) = lst_Tmp
            Catch ex As Exception

            End Try
        Next

        ' Fresh lists for the SQL text: one for the disk row and four for file rows, which are
        ' split by index into quarters further down.
        ArrayList_Inserts = New ArrayList
        ArrayList_FileInserts1 = New ArrayList
        ArrayList_FileInserts2 = New ArrayList
        ArrayList_FileInserts3 = New ArrayList
        ArrayList_FileInserts4 = New ArrayList

        With Tree_Directories
            .BeginUpdate()
            .Nodes.Clear()

            ' Root node: for a drive letter (currLW of two characters or fewer, e.g. E:) the text
            ' is E:\ and the name is the disk ID followed by :\. For a longer path the name
            ' replaces the first character of currLW with the disk ID, the same rule applied to
            ' folder paths below.
            Dim neuernode As New DevComponents.AdvTree.Node
            With neuernode
                If Len(currLW) <= 2 Then
                    .Text = Strings.Left(currLW, 1) & ":\"
                    .Name = currDiskID & ":\"
                Else
                    .Text = currLW
                    .Name = currDiskID & Strings.Right(currLW, Len(currLW) - 1)
                End If
            End With


            Try
                .Nodes.Add(neuernode)
            Catch ex As Exception

            End Try

            ProgressBar1.Value = 0
            ProgressBar1.Text = GB_Helper.LangTxt(1009) '"Letzte Arbeiten laufen ..."
            ProgressBar1.MinimumSize = New System.Drawing.Size(332, 28)
            ProgressBar1.Visible = True

            For i = 0 To Liste_Ordner.Count - 1
                ' Percent of folders done; the bar only moves forward, and DoEvents runs only when
                ' it advances, which limits repaints on large folder lists.
                Dim proz As Integer = (i / Liste_Ordner.Count) * 100
                If proz > ProgressBar1.Value Then
                    ProgressBar1.MinimumSize = New System.Drawing.Size(332, 28)
                    ProgressBar1.Bounds = New Rectangle(16, 240, 332, 28)
                    ProgressBar1.Size = New System.Drawing.Size(332, 28)
                    ProgressBar1.Dock = DockStyle.None
                    ProgressBar1.Value = proz
                    My.Application.DoEvents()
                End If
                Try
                    ' Doubled backslashes are collapsed only after the first two characters, so
                    ' the leading \\ of a network path survives.
                    If Liste_Ordner(i).ToString.Contains("\\") = True Then
                        Liste_Ordner(i) = Strings.Left(Liste_Ordner(i), 2) & Replace(Strings.Right(Liste_Ordner(i), Len(Liste_Ordner(i)) - 2), "\\", "\")
                    End If
                Catch ex As Exception

                End Try

                ' The first character, the drive letter or a backslash, is replaced by the disk
                ' ID, so E:\docs\ becomes 7:\docs\ for disk 7. Node names are these keys, which
                ' lets FindNodeByName locate folders by full path.
                If Liste_Ordner(i) <> "" Then
                    Liste_Ordner(i) = currDiskID & Strings.Right(Liste_Ordner(i), Len(Liste_Ordner(i)) - 1)
                End If

                Dim Ordner_Name As String = ""
                Try
                    Ordner_Name = Liste_Ordner(i)
                Catch ex As Exception

                End Try

                If Ordner_Name <> "" Then
                    Dim gibtesschon As DevComponents.AdvTree.Node
                    ' A folder already in the tree under the same key is skipped, so duplicate
                    ' list entries add nothing.
                    gibtesschon = Tree_Directories.FindNodeByName(Ordner_Name)

                    If (Not gibtesschon Is Nothing) Then
                    Else
                        ' Because the path ends in a backslash, Split leaves an empty last
                        ' element. For 7:\a\b\ the parts are 7:, a, b and an empty string (UBound
                        ' 3), so the node text is FoldersArray(2) = b and the parent key becomes
                        ' 7:\a\. The root key 7:\ has UBound 1 and is not added here.
                        Dim FoldersArray() = Split(Ordner_Name, "\")
                        If UBound(FoldersArray) >= 2 Then

                            Dim gefundeneins As String = FoldersArray(UBound(FoldersArray) - 1)
                            Dim OrdnerPfad As String = Ordner_Name

                            Dim neunode As New DevComponents.AdvTree.Node
                            With neunode
                                .Name = OrdnerPfad
                                .Text = gefundeneins
                            End With
                            Dim gibt_es_diese_Mutter As String = FoldersArray(0)
                            For j = 1 To UBound(FoldersArray) - 2
                                gibt_es_diese_Mutter &= "\" & FoldersArray(j)
                            Next
                            If Strings.Right(gibt_es_diese_Mutter, 1) <> "\" Then
                                gibt_es_diese_Mutter &= "\"
                            End If

                            Dim primaryNode As DevComponents.AdvTree.Node
                            primaryNode = Tree_Directories.FindNodeByName(gibt_es_diese_Mutter)
                            ' When the parent is missing, ancestors are created one level at a
                            ' time from the top down. For 7:\a\b\c\ the keys 7:\a\ and 7:\a\b\ are
                            ' looked up and created under the previous node when absent, and the
                            ' new node hangs under the deepest one.
                            If (primaryNode Is Nothing) Then
                                Dim Neu_Node As DevComponents.AdvTree.Node = Nothing
                                Dim Prev_Node As DevComponents.AdvTree.Node = Nothing
                                If Len(currLW) <= 2 Then
                                    Prev_Node = Tree_Directories.FindNodeByName(Strings.Left(currLW, 1) & ":\")
                                Else
                                    Prev_Node = Tree_Directories.FindNodeByName(currLW)
                                End If

                                For b As Integer = 1 To UBound(FoldersArray) - 2
                                    Dim gibt_es_diese_Mutter_N As String = FoldersArray(0)
                                    For h = 1 To b
                                        gibt_es_diese_Mutter_N &= "\" & FoldersArray(h)
                                    Next
                                    gibt_es_diese_Mutter_N &= "\"
                                    Neu_Node = Tree_Directories.FindNodeByName(gibt_es_diese_Mutter_N)
                                    If Neu_Node Is Nothing Then
                                        Dim neu_Node_Neu As New DevComponents.AdvTree.Node
                                        With neu_Node_Neu
                                            .Name = gibt_es_diese_Mutter_N
                                            .Text = FoldersArray(b)
                                        End With
                                        Prev_Node.Nodes.Add(neu_Node_Neu)
                                        Prev_Node = neu_Node_Neu
                                    Else
                                        primaryNode = Neu_Node
                                        Prev_Node = Neu_Node
                                    End If

                                Next ' b

                                primaryNode = Prev_Node
                                primaryNode.Nodes.Add(neunode)
                            Else
                                primaryNode.Nodes.Add(neunode)
                            End If

                        End If


                    End If

                End If

            Next

            RamMinimize()

            If DebugInfo = True Then
                File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_E2_Info.log", Format(Now, "g") & vbTab & "WScript.Network" & vbNewLine)
            End If

            ' Liste_OrdnerEndgueltig is rebuilt from scratch: first the root entry added below,
            ' then whatever RecursiveTreenodes adds while walking the tree.
            Liste_OrdnerEndgueltig = New ArrayList
            Dim Bez As String = ""
            Dim laufwerk As System.IO.DriveInfo = Nothing
            Dim temp_netz_laufwerk As String = ""
            Dim wshNetwork As Object = Nothing
            Dim buchstabe As String = ""
            ' A currLW of two characters or fewer is treated as a drive letter. Reading
            ' VolumeLabel can throw, for example when no media is ready, so it sits in a Try and
            ' leaves Bez empty on failure.
            If Len(currLW) <= 2 Then
                laufwerk = New System.IO.DriveInfo(currLW)
                Bez = ""
                Try
                    Bez = laufwerk.VolumeLabel
                Catch ex As Exception

                End Try
                buchstabe = Strings.Left(currLW, 1) & ":"
            Else
                ' Drive names are upper-cased so the IndexOf test below can match them against the
                ' form Z:.
                Dim strDrives As String() = GB_Helper.GBFF.GetDrivesList()
                Dim arr As New ArrayList

                For ilw = 0 To UBound(strDrives)
                    arr.Add(UCase(strDrives(ilw)))
                Next
                ' Free drive letters are searched from Z (90) down to A (65). The share is mapped
                ' to the first letter not returned by GetDrivesList; DriveInfo reads its label
                ' and sizes from its path. The mapping is removed again once the tree is finished.
                Dim searchChar As Integer = 90
                Dim searchadd As Integer = 0
                Do
                    searchadd = arr.IndexOf(Chr(searchChar) & ":")
                    If searchadd = -1 Then

                        wshNetwork = CreateObject("WScript.Network")

                        ' Trailing backslashes are removed from the share path before it is
                        ' mapped.
                        Dim tmplw As String = currLW
                        Do While Strings.Right(tmplw, 1) = "\"
                            tmplw = Strings.Left(tmplw, Len(tmplw) - 1)
                        Loop

                        wshNetwork.MapNetworkDrive(Chr(searchChar) & ":", tmplw)
                        temp_netz_laufwerk = Chr(searchChar) & ":"
                        laufwerk = New System.IO.DriveInfo(Replace(tmplw, "\", "/"))
                        Bez = ""
                        Try
                            Bez = laufwerk.VolumeLabel
                        Catch ex As Exception

                        End Try

                        ' For a share, the original-drive value stored in the catalog is the share
                        ' path itself rather than the temporary letter.
                        buchstabe = currLW

                        Exit Do
                    End If
                    searchChar -= 1
                Loop Until searchChar < 65

            End If

            ' The description combines label and source, e.g. Backup (E:).
            txt_Bezeichnung.Text = Bez & " (" & currLW & ")"
            StrBezeichnung = Bez & " (" & currLW & ")"
            ' The first folder-list entry describes the root: disk ID, :\ and the text between ¦¦
            ' markers, e.g. 7:\¦¦(E:) Backup¦¦.
            If Len(currLW) <= 2 Then
                Liste_OrdnerEndgueltig.Add(currDiskID & ":\" & "¦¦(" & Strings.Left(currLW, 1) & ":) " & Bez & "¦¦")
            Else
                Liste_OrdnerEndgueltig.Add(currDiskID & ":\" & "¦¦(" & currLW & ") " & Bez & "¦¦")
            End If

            RecursiveTreenodes(neuernode)

            ' One INSERT for the DiskList table with 26 columns. Values are appended below in
            ' exactly the column order, so any change to the column list needs the matching change
            ' in the values.
            Dim currInsert As String = "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, DrAvailableFreeSpace, DrDriveFormat, DrDriveType, DrName, "
            currInsert &= "DrTotalFreeSpace, DrTotalSize, DrVolumeLabel, DiskNotiz, OrigDriveLetter, ACAlbum, ACArtist, ACGenre, ACNote, ACYear, DNo1, Dno2, "
            currInsert &= "FolderArr, Coverbild, KateID, Filter, Aufbewahrung) VALUES ("

            currInsert &= "'" & currDiskID & "', 0, "
            ' The icon number comes from the tag of the drive image; Val yields 0 for an empty
            ' tag.
            currInsert &= Format(Val(img_Info_curr_Drive.Tag), "#0") & ", "
            currInsert &= Datum_zu_AccessString(Now) & ", "


            ' Each text value passes through Remove_Sonderzeichen with its own length argument:
            ' 250 for most fields, 60000 for the note and 254 for the drive letter.
            currInsert &= "'" & Remove_Sonderzeichen(Bez, True, 250, False) & "', "
            ' Byte counts are written as whole numbers with no grouping separators.
            currInsert &= Format(laufwerk.AvailableFreeSpace, "#######################0") & ", "
            currInsert &= "'" & Remove_Sonderzeichen(laufwerk.DriveFormat, True, 250, False) & "', "
            currInsert &= Format(CInt(laufwerk.DriveType), "###0") & ", "
            currInsert &= "'" & Remove_Sonderzeichen(laufwerk.Name, True, 250, False) & "', "
            currInsert &= Format(laufwerk.TotalFreeSpace, "#######################0") & ", "
            currInsert &= Format(laufwerk.TotalSize, "#######################0") & ", "
            ' The label is read again in its own Try, so a failing read still gives an empty
            ' string instead of aborting the row.
            Dim bez2 As String = ""
            Try
                bez2 = laufwerk.VolumeLabel
            Catch ex As Exception

            End Try

            currInsert &= "'" & Remove_Sonderzeichen(bez2, True, 250, False) & "', "

            currInsert &= "'" & Remove_Sonderzeichen(txt_Datentraegernotiz.Text, True, 60000, False) & "', "
            currInsert &= "'" & Remove_Sonderzeichen(buchstabe, True, 254, False) & "', "

            ' ACAlbum through ACYear stay empty for the disk row. DNo1 takes the disk number text;
            ' then come Dno2 as 0 and empty FolderArr, Coverbild and KateID.
            currInsert &= "'', '', '', '', '', "
            currInsert &= "'" & Remove_Sonderzeichen(txt_DatentraegerNr.Text, True, 250, False) & "', "
            currInsert &= "0, "
            currInsert &= "'', "
            currInsert &= "'', "
            currInsert &= "'', "
            ' The leading "'" & "', '" produces the empty Filter value, followed by Aufbewahrung
            ' and the closing parenthesis.
            currInsert &= "'" & "', '" & Remove_Sonderzeichen(txt_Aufbewahrungsort.Text, True, 250, False) & "')"

            ArrayList_Inserts.Add(currInsert)

            ' The folder list goes to the preview folder, where it is packed with the other .lst
            ' files below, and also into the session temp folder of the disk.
            GB_Helper.GBFF.SaveArrayList(PreviewFolder & "Folder.lst", Liste_OrdnerEndgueltig)
            GB_Helper.GBFF.SaveArrayList(GB_Helper.SessionTemp & currDiskID & "\Folder.lst", Liste_OrdnerEndgueltig)


            .EndUpdate()


            ' Len returns a number used here as a Boolean: non-zero means a share was mapped
            ' above, and that mapping is removed with force now that the drive data has been read.
            If Len(temp_netz_laufwerk) Then
                wshNetwork.RemoveNetworkdrive(temp_netz_laufwerk, True)
                wshNetwork = Nothing
            End If


        End With

        ' Every per-file list is padded with empty strings to Liste_Dateien's length, so index i2
        ' can be read from each of them in the loop below.
        While Arr_Musikdateien.Count < Liste_Dateien.Count
            Arr_Musikdateien.Add("")
        End While

        While Arr_ExcelDateien.Count < Liste_Dateien.Count
            Arr_ExcelDateien.Add("")
        End While

        While Arr_FileInfos.Count < Liste_Dateien.Count
            Arr_FileInfos.Add("")
        End While

        While Arr_LEADBilder.Count < Liste_Dateien.Count
            Arr_LEADBilder.Add("")
        End While

        While Arr_StandardBilder.Count < Liste_Dateien.Count
            Arr_StandardBilder.Add("")
        End While

        While Arr_Symbole.Count < Liste_Dateien.Count
            Arr_Symbole.Add("")
        End While

        While Arr_Worddateien.Count < Liste_Dateien.Count
            Arr_Worddateien.Add("")
        End While

        While Arr_Textdateien.Count < Liste_Dateien.Count
            Arr_Textdateien.Add("")
        End While

        While Arr_PDFDateien.Count < Liste_Dateien.Count
            Arr_PDFDateien.Add("")
        End While

        While Arr_SuchIndex.Count < Liste_Dateien.Count
            Arr_SuchIndex.Add("")
        End While


        ProgressBar1.Value = 0
        ProgressBar1.Visible = True

        My.Application.DoEvents()

        RamMinimize()

        ProgressBar1.Value = 0
        ProgressBar1.Text = GB_Helper.LangTxt(1010) '"Dateien werden geschrieben"
        If FrmIsGadget = True Then
            lbl_GadgetInfo.Text = GB_Helper.LangTxt(1010) '"Dateien werden geschrieben"
            My.Application.DoEvents()
        End If


        ' teiler is a quarter of the file count, rounded by the Integer conversion. With 10 files,
        ' 2.5 rounds to 2, so indexes 0–1, 2–3 and 4–5 go to lists 1–3 and indexes 6–9 go to list
        ' 4.
        Dim teiler As Integer = Liste_Dateien.Count / 4

        Dim i2 As Integer
        For i2 = 0 To Liste_Dateien.Count - 1

            ' File rows fill 0–30% of the bar. The label, the bar and the memory check update only
            ' when i2+1 is a multiple of 100.
            Dim proz As Integer = (i2 / Liste_Dateien.Count) * 30
            If (i2 + 1) / 100 = (i2 + 1) \ 100 Then
                ProgressBar1.Text = GB_Helper.LangTxt(1011) & " " & Format(i2 + 1, "###,###,###,###,##0") & " / " & Format(Liste_Dateien.Count, "###,###,###,###,##0")
                If proz > ProgressBar1.Value Then
                    ProgressBar1.Bounds = New Rectangle(16, 240, 332, 28)
                    ProgressBar1.Value = proz
                    If FrmIsGadget = True Then
                        lbl_GadgetInfo.Text = GB_Helper.LangTxt(1010) & " " & Format(proz, "") & "%" '"Dateien werden geschrieben"
                        lbl_GadgetInfo.Refresh()
                    End If

                End If
                ProgressBar1.Refresh()

                Try
                    ' WorkingSet is in bytes, so RamMinimize runs once the process uses more than
                    ' 100 MB.
                    If My.Application.Info.WorkingSet / 1024 / 1024 > 100 Then
                        RamMinimize()
                    End If
                Catch ex As Exception

                End Try

            End If
            Dim istwzlw As Boolean = False
            Dim Wechselplattenlaufwerk As String = ""
            ' A currLW starting with a backslash is a network path. Mid(currLW, 3, Len - 3) drops
            ' the leading \\ and the last character, so \\srv\share\ gives srv\share, which is
            ' then removed from each folder name.
            If Strings.Left(currLW, 1) = "\" Then
                Wechselplattenlaufwerk = Mid(currLW, 3, Len(currLW) - 3)
                istwzlw = True
            End If
            ' Blanked entries get no row but still count toward Nmmr, because Nmmr is the list
            ' index itself.
            If Liste_Dateien(i2) <> "" Then
                ' One DiskFiles INSERT per file, 26 columns, with values appended in the same
                ' order below.
                Dim currINsert As String = "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Groesse, Attr, LastWrite, PicW, PicH, PicRes, SuchIndex, ID3Album, ID3Artist, ID3Genre, "
                currINsert &= "ID3Title, ID3Track, ID3Year, ID3Bitrate, ID3Duration, ACTrackNo, ACTitle, ACDuration, Notiz, PrevExist, MInfo) VALUES ("

                Dim Ordnername As String = GB_Helper.GBFF.FolderNameFromFilename(Liste_Dateien(i2))
                Dim Dateiname As String = GB_Helper.GBFF.FilenameOnly(Liste_Dateien(i2), False)
                ' The first two characters, drive letter and colon, are dropped, so a folder
                ' E:\docs\ is stored as \docs\.
                If Len(Ordnername) > 2 Then Ordnername = Strings.Right(Ordnername, Len(Ordnername) - 2)
                If istwzlw = True Then
                    Ordnername = Replace(Ordnername, Wechselplattenlaufwerk, "")
                End If
                Ordnername = Replace(Ordnername, "\\", "\")
                Dim dateiendung As String = ""

                ' The extension is the lower-cased text after the last dot, e.g. Archive.TAR.GZ
                ' gives gz; a name without a dot gets an empty extension.
                Dim teile() As String = Split(Dateiname, ".")
                If UBound(teile) > 0 Then
                    dateiendung = Trim(LCase(teile(UBound(teile))))
                End If

                Dim PrevExist As String = "0"
                Dim Fileinfo As String = ""

                ' These defaults apply when the file-info entry has fewer than three ¦-separated
                ' fields (attribute¦date¦size). The date text is inserted into the SQL unquoted,
                ' just like the default literal.
                Dim LastWrite As String = "#1/1/1001#"
                Dim Groesse As String = "0"

                Dim teilde() As String = Nothing
                Try
                    teilde = Split(Arr_FileInfos(i2), "¦")
                Catch ex As Exception

                End Try

                If teilde IsNot Nothing Then
                    If UBound(teilde) >= 2 Then

                        Fileinfo = teilde(0)
                        LastWrite = teilde(1)
                        Groesse = teilde(2)
                    End If
                End If

                currINsert &= "'" & currDiskID & "', "
                currINsert &= Format(i2, "#######################0") & ", "
                currINsert &= "'" & Remove_Sonderzeichen(Ordnername, True, 250, False) & "', "
                currINsert &= "'" & Remove_Sonderzeichen(Dateiname, True, 250, False) & "', "
                currINsert &= "'" & Remove_Sonderzeichen(dateiendung, True, 250, False) & "', "
                currINsert &= Format(Val(Groesse), "#######################0") & ", "
                currINsert &= "'" & Remove_Sonderzeichen(Fileinfo, True, 250, False) & "', "
                currINsert &= LastWrite & ", "

                If i2 >= Arr_StandardBilder.Count Then
                    While Arr_StandardBilder.Count - 1 < i2
                        Arr_StandardBilder.Add("")
                    End While
                End If

                If i2 >= Arr_LEADBilder.Count Then
                    While Arr_LEADBilder.Count - 1 < i2
                        Arr_LEADBilder.Add("")
                    End While
                End If

                ' Picture values come from the standard preview entry, or from the LEAD entry when
                ' that one is empty. Fields 0–2 fill PicW, PicH and PicRes and field 4 sets
                ' PrevExist; an entry with fewer than five fields gives zeros.
                If Arr_StandardBilder(i2) <> "" Or Arr_LEADBilder(i2) <> "" Then
                    'Vorschaubild vorhanden
                    Dim PicinfoArray() As String = Nothing
                    If Arr_StandardBilder(i2) <> "" Then
                        PicinfoArray = Split(Arr_StandardBilder(i2), "¦")
                    Else
                        PicinfoArray = Split(Arr_LEADBilder(i2), "¦")
                    End If
                    If UBound(PicinfoArray) >= 4 Then

                        currINsert &= Format(Val(PicinfoArray(0)), "#######################0") & ", "
                        currINsert &= Format(Val(PicinfoArray(1)), "#######################0") & ", "
                        currINsert &= Format(Val(PicinfoArray(2)), "#######################0") & ", "
                        PrevExist = Format(Val(PicinfoArray(4)), "0")
                    Else
                        currINsert &= "0, 0, 0, "
                    End If
                Else
                    currINsert &= "0, 0, 0, "
                End If

                Dim suchindexErg As String = ""
                If i2 >= Arr_SuchIndex.Count Then
                    While Arr_SuchIndex.Count - 1 < i2
                        Arr_SuchIndex.Add("")
                    End While
                End If

                ' The search-index text is stored in a Unicode file named after the entry in the
                ' session temp folder; it is read once and then deleted. Single quotes are doubled
                ' here for the SQL literal instead of going through Remove_Sonderzeichen.
                If Arr_SuchIndex(i2) <> "" Then
                    If File.Exists(GB_Helper.SessionTemp & Arr_SuchIndex(i2) & ".txt") = True Then
                        Try
                            suchindexErg = File.ReadAllText(GB_Helper.SessionTemp & Arr_SuchIndex(i2) & ".txt", Encoding.Unicode)
                        Catch ex As Exception

                        End Try
                        Try
                            File.Delete(GB_Helper.SessionTemp & Arr_SuchIndex(i2) & ".txt")
                        Catch ex As Exception

                        End Try
                    End If

                End If

                currINsert &= "'" & Replace(suchindexErg, "'", "''") & "', "

                While Arr_Musikdateien.Count < i2
                    Arr_Musikdateien.Add("")
                End While

                If i2 >= Arr_Musikdateien.Count Then
                    While Arr_Musikdateien.Count - 1 < i2
                        Arr_Musikdateien.Add("")
                    End While
                End If

                ' A music entry is split on ¦ and ReDim Preserve forces exactly eight fields,
                ' padding short entries and dropping extras. Fields 0–5 fill ID3Album through
                ' ID3Year, field 6 is written as the numeric bitrate and field 7 as the duration.
                If Arr_Musikdateien(i2) <> "" Then
                    Dim musikparts() As String = Split(Arr_Musikdateien(i2), "¦")

                    ReDim Preserve musikparts(7)

                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(0), True, 250, False) & "', "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(1), True, 250, False) & "', "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(2), True, 250, False) & "', "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(3), True, 250, False) & "', "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(4), True, 250, False) & "', "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(5), True, 250, False) & "', "
                    currINsert &= Format(Val(musikparts(6)), "###########0") & ", "
                    currINsert &= "'" & Remove_Sonderzeichen(musikparts(7), True, 250, False) & "', "
                Else
                    currINsert &= "'', '', '', '', '', '', 0, '', "
                End If

                If i2 >= Arr_ExcelDateien.Count Then
                    While Arr_ExcelDateien.Count - 1 < i2
                        Arr_ExcelDateien.Add("")
                    End While
                End If

                ' Excel, text, Word and PDF entries each carry a preview flag. They are checked in
                ' that order, so the last non-empty one overrides the value taken from the picture
                ' entry.
                If Arr_ExcelDateien(i2) <> "" Then
                    PrevExist = Format(Val(Arr_ExcelDateien(i2)), "0")
                End If

                If i2 >= Arr_Textdateien.Count Then
                    While Arr_Textdateien.Count - 1 < i2
                        Arr_Textdateien.Add("")
                    End While
                End If

                If Arr_Textdateien(i2) <> "" Then
                    PrevExist = Format(Val(Arr_Textdateien(i2)), "0")
                End If

                If i2 >= Arr_Worddateien.Count Then
                    While Arr_Worddateien.Count - 1 < i2
                        Arr_Worddateien.Add("")
                    End While
                End If

                If Arr_Worddateien(i2) <> "" Then
                    PrevExist = Format(Val(Arr_Worddateien(i2)), "0")
                End If

                If i2 >= Arr_PDFDateien.Count Then
                    While Arr_PDFDateien.Count - 1 < i2
                        Arr_PDFDateien.Add("")
                    End While
                End If

                If Arr_PDFDateien(i2) <> "" Then
                    PrevExist = Format(Val(Arr_PDFDateien(i2)), "0")
                End If

                ' MInfo is 1 only when the music entry holds something besides ¦ separators.
                Dim lstr_ContainsMediainfos As String = "0"

                If Trim(Replace(Arr_Musikdateien(i2), "¦", "")) <> "" Then
                    lstr_ContainsMediainfos = "1"
                End If
                ' The last values are ACTrackNo 0, empty ACTitle, ACDuration and Notiz, then
                ' PrevExist and MInfo.
                currINsert &= "0, '', '', '', " & PrevExist & ", " & lstr_ContainsMediainfos & ")"

                ' The row goes into one of four lists by index quarter, using teiler from above.
                If i2 < teiler Then
                    ArrayList_FileInserts1.Add(currINsert)
                ElseIf i2 >= teiler And i2 < (teiler * 2) Then
                    ArrayList_FileInserts2.Add(currINsert)
                ElseIf i2 >= (teiler * 2) And i2 < (teiler * 3) Then
                    ArrayList_FileInserts3.Add(currINsert)
                Else
                    ArrayList_FileInserts4.Add(currINsert)
                End If

                If i2 >= Arr_FileInfos.Count Then
                    While Arr_FileInfos.Count - 1 < i2
                        Arr_FileInfos.Add("")
                    End While
                End If

                If i2 >= Arr_Symbole.Count Then
                    While Arr_Symbole.Count - 1 < i2
                        Arr_Symbole.Add("")
                    End While
                End If

                If i2 >= Arr_ExcelDateien.Count Then
                    While Arr_ExcelDateien.Count - 1 < i2
                        Arr_ExcelDateien.Add("")
                    End While
                End If


                If i2 >= Arr_ExcelDateien.Count Then
                    While Arr_ExcelDateien.Count - 1 < i2
                        Arr_ExcelDateien.Add("")
                    End While
                End If

                ' After the row is built, this index is cleared in the per-file lists and in
                ' Liste_Dateien, so memory held by already-written entries can be released as the
                ' loop runs.
                Arr_ExcelDateien(i2) = ""
                Arr_FileInfos(i2) = ""
                Arr_LEADBilder(i2) = ""
                Arr_Musikdateien(i2) = ""
                Arr_StandardBilder(i2) = ""
                Arr_Symbole(i2) = ""
                Arr_Textdateien(i2) = ""
                Arr_Worddateien(i2) = ""
                Arr_PDFDateien(i2) = ""
                Liste_Dateien(i2) = ""

                ' i2 / 250 = i2 \ 250 holds for every multiple of 250, including 0, which forces a
                ' collection at those points.
                If i2 / 250 = i2 \ 250 Then

                    GC.Collect()
                    RamMinimize()

                End If


            End If


        Next

        ProgressBar1.Text = GB_Helper.LangTxt(1011) & " " & GB_Helper.LangTxt(992)

        ' The five SQL lists are written as .lst files into PreviewFolder; the preview archive
        ' skips .lst files, and they are packed into the second archive below.
        GB_Helper.GBFF.SaveArrayList(PreviewFolder & "SQL_Inserts.lst", ArrayList_Inserts)
        GB_Helper.GBFF.SaveArrayList(PreviewFolder & "SQL_FileInserts1.lst", ArrayList_FileInserts1)
        GB_Helper.GBFF.SaveArrayList(PreviewFolder & "SQL_FileInserts2.lst", ArrayList_FileInserts2)
        GB_Helper.GBFF.SaveArrayList(PreviewFolder & "SQL_FileInserts3.lst", ArrayList_FileInserts3)
        GB_Helper.GBFF.SaveArrayList(PreviewFolder & "SQL_FileInserts4.lst", ArrayList_FileInserts4)

        Dim fold As String = GB_Helper.SessionTemp & currDiskID & "\"
        Try
            ' The s subfolder of the session copy is deleted at once. The rest of the disk's temp
            ' folder goes to background deletion, but only if it lies inside SessionTemp and is
            ' not SessionTemp itself.
            Directory.Delete(GB_Helper.SessionTemp & currDiskID & "\s\", True)
        Catch ex As Exception

        End Try

        RamMinimize()

        If fold <> "" Then
            If Directory.Exists(fold) = True Then
                If LCase(Strings.Left(fold, Len(GB_Helper.SessionTemp))) = LCase(GB_Helper.SessionTemp) And LCase(fold) <> LCase(GB_Helper.SessionTemp) Then

                    WP.OrdnerLoeschen_imHintergrund(fold)

                End If
            End If
        End If

        RamMinimize()


        If DebugInfo = True Then
            File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_E3_Info.log", Format(Now, "g") & vbTab & "Vorschauen packen" & vbNewLine)
        End If

        Dim lst_notmovedFiles As New ArrayList

        GB_Helper.GBFF.MakeDir(WP_Module1.CacheOrdner & "Media\" & currDiskID)

        Xceed.Zip.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

        ' Every other file under PreviewFolder, searched recursively, is moved into the
        ' .DSC3extended3 archive with the configured compression and 256-bit encryption. Files
        ' ending in _16.png, _32.png or progress.nfo and all .lst files stay on disk.
        Dim zip2 As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GB_Helper.SessionTemp & currDiskID & ".DSC3extended3"))
        With zip2
            .BeginUpdate()
            .DefaultCompressionLevel = DSC3Extended_CompressionLevel
            .DefaultCompressionMethod = DSC3Extended_CompressionMethod
            .DefaultEncryptionMethod = DSC3Extended_EncryptionMethod
            .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
            .DefaultEncryptionStrength = 256
            .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
            ' The archive file is created only if it does not exist yet.
            If .Exists = False Then
                .Create()
            End If

            Dim files() As String
            files = IO.Directory.GetFiles(PreviewFolder, "*.*", SearchOption.AllDirectories)
            Dim areatotal As Double = 0


            For i As Integer = 0 To UBound(files)

                If LCase(Strings.Right(files(i), 7)) = "_16.png" Or LCase(Strings.Right(files(i), 7)) = "_32.png" Or LCase(Strings.Right(files(i), 12)) = "progress.nfo" Or LCase(Strings.Right(files(i), 4)) = ".lst" Then Continue For

                Dim df As New Xceed.FileSystem.DiskFile(files(i))

                ' areatotal counts moves since the last Refresh. After 10000 moves, or right after
                ' a failed move, which adds 10000, the archive is refreshed and the counter is
                ' reset.
                If areatotal >= 10000 Then
                    .Refresh()
                    areatotal = 0
                    RamMinimize()

                End If
                Try
                    df.MoveTo(zip2, True)
                    areatotal += 1
                Catch ex As Exception
                    areatotal += 10000
                    lst_notmovedFiles.Add(files(i))
                End Try

                ' Packing maps onto 40–100% of the bar: proz = i / UBound * 60 + 40. For example,
                ' with 101 files (UBound 100) file i = 50 gives 70.
                Dim proz As Integer = (i / UBound(files)) * 60 + 40
                If proz > ProgressBar1.Value Then
                    Try
                        ProgressBar1.Value = proz
                    Catch ex As Exception

                    End Try
                    ProgressBar1.Text = GB_Helper.LangTxt(1012) & " " & Format(i + 1, "") & " / " & Format(UBound(files) + 1, "")
                    If FrmIsGadget = True Then
                        lbl_GadgetInfo.Text = GB_Helper.LangTxt(1010) & " " & Format(proz, "") & "%" '"Dateien werden geschrieben"
                        lbl_GadgetInfo.Refresh()
                    End If

                    ProgressBar1.Refresh()
                End If

            Next
            .EndUpdate()
        End With

        ' Files whose move failed get one more attempt through a second archive object on the same
        ' file. Delete is then called on each of them, and failures of either step are ignored.
        If lst_notmovedFiles.Count > 0 Then
            Xceed.Zip.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

            Dim zip4 As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GB_Helper.SessionTemp & currDiskID & ".DSC3extended3"))
            With zip4
                .BeginUpdate()
                .DefaultCompressionLevel = DSC3Extended_CompressionLevel
                .DefaultCompressionMethod = DSC3Extended_CompressionMethod
                .DefaultEncryptionMethod = DSC3Extended_EncryptionMethod
                .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
                .DefaultEncryptionStrength = 256
                .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
                If .Exists = False Then
                    .Create()
                End If

                For i As Integer = 0 To lst_notmovedFiles.Count - 1
                    If IO.File.Exists(lst_notmovedFiles(i)) = True Then
                        Dim df As New Xceed.FileSystem.DiskFile(lst_notmovedFiles(i))
                        Try
                            df.MoveTo(zip4, True)
                        Catch ex As Exception

                        End Try
                        Try
                            df.Delete()
                        Catch ex As Exception

                        End Try
                    End If

                Next

            End With
        End If

        Xceed.Zip.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

        ' The .lst files at the top of PreviewFolder, meaning the folder list and the SQL lists,
        ' are moved the same way into the separate .DSC3extended2 archive.
        Dim zip1 As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GB_Helper.SessionTemp & currDiskID & ".DSC3extended2"))
        With zip1
            .BeginUpdate()
            .DefaultCompressionLevel = DSC3Extended_CompressionLevel
            .DefaultCompressionMethod = DSC3Extended_CompressionMethod
            .DefaultEncryptionMethod = DSC3Extended_EncryptionMethod
            .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
            .DefaultEncryptionStrength = 256
            .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
            If .Exists = False Then
                .Create()
            End If

            Dim files() As String
            files = IO.Directory.GetFiles(PreviewFolder, "*.lst", SearchOption.TopDirectoryOnly)
            For i As Integer = 0 To UBound(files)

                Dim dr As New Xceed.FileSystem.DiskFile(files(i))
                Try
                    dr.MoveTo(zip1, True)
                Catch ex As Exception

                End Try

            Next
            .EndUpdate()
        End With

        ' Waits until Progress.nfo in PreviewFolder reads Fertig. Meanwhile values from 1 to 100
        ' are shown on the bar, and a failed read simply leads to another attempt.
        Dim Progress As String = ""
        Do Until Progress = "Fertig"
            Progress = ""
            Try
                Progress = File.ReadAllText(PreviewFolder & "Progress.nfo", System.Text.Encoding.ASCII)
            Catch ex As Exception

            End Try

            If Val(Progress) > 0 And Val(Progress) <= 100 Then
                ProgressBar1.Text = GB_Helper.LangTxt(1013) & " " & Progress & "% ..."
                ProgressBar1.Value = Val(Progress)
                My.Application.DoEvents()
            End If
        Loop

        ' Cleanup: the progress file and the session ic folder of this disk are removed, and
        ' failures are ignored.
        Try
            File.Delete(PreviewFolder & "Progress.nfo")
        Catch ex As Exception

        End Try
        Try
            Directory.Delete(GB_Helper.SessionTemp & currDiskID & "ic", True)
        Catch ex As Exception
        End Try

        ' The form leaves its gadget view and switches to the acceptance panel, enabling OK, the
        ' drive-list refresh and the window controls again.
        If FrmIsGadget = True Then RestoreFrmFromMini()

        ProgressBar1.Visible = False
        Panel_Uebernahme.Visible = True
        PictureBox2.Visible = False
        lbl_Info_Einlesen.Height = 48
        lbl_MainInfo.Text = GB_Helper.LangTxt(1014) '"Übernahmebildschirm"
        lbl_Info_Einlesen.Text = GB_Helper.LangTxt(1015) '"Fertig!"
        Panel_OKAbbrechen.Enabled = True
        btn_OK.Enabled = True
        btn_RefreshDriveList.Enabled = True
        ItemPanel1.Enabled = True
        ControlBox = True

        ' The description is selected and focused, so typing replaces the label-based name
        ' directly.
        Try
            txt_Bezeichnung.SelectAll()
            txt_Bezeichnung.Focus()
        Catch ex As Exception

        End Try

        RamMinimize()

        btn_verkleinern.Visible = False

    End Sub

End Class
