' Records a disk in the catalogue when OK is pressed, either by queuing UPDATE statements for the
' data tab or by storing an audio CD. The audio CD path runs in a fixed order. It clears cached
' cover JPEGs, creates a GUID-based disk ID and copies a template database to a per-disk file. It
' then writes one DiskFiles row per track and one DiskList row to the main database, and packs two
' drive icons into an encrypted zip named after the same ID. RecursiveTreenodes flattens a folder
' tree into ¦-separated records, matching node names against the parallel lists Liste_Ordner and
' Arr_FolderInfos.
Imports System.Data.OleDb
Imports System.IO
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports System.Drawing.Imaging
Imports Xceed.Zip

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Pre-order walk over the descendants of nn, not nn itself. A child is recorded only when its
    ''' Name is found in Liste_Ordner at an index that Arr_FolderInfos also has. Each record is
    ''' path¦parent path¦node text¦folder info.
    ''' </summary>
    Private Sub RecursiveTreenodes(ByVal nn As Node)
        Dim node As Node
        Dim foldername As String
        Dim ff As Int32
        Dim newpath As String
        Dim oth As String
        Dim dp As String

        For Each node In nn.Nodes
            ff = Liste_Ordner.IndexOf(node.Name)
            foldername = "¦"

            ' ff is -1 when the name is unknown; such nodes are skipped but still recursed below.
            If Arr_FolderInfos.Count > ff And ff > -1 Then
                foldername = Arr_FolderInfos(ff)

                newpath = node.Name
                oth = node.Parent.Name

                ' For a currLW starting with a backslash, its first and last characters are
                ' dropped and the rest is cut from both paths, e.g. "\abc\" gives dp "abc". currLW
                ' needs at least two characters here, or Mid gets a negative length.
                If Strings.Left(currLW, 1) = "\" Then
                    dp = Mid(currLW, 2, Len(currLW) - 2)
                    newpath = Replace(newpath, dp, "")
                    oth = Replace(oth, dp, "")
                End If

                ' Turns "}\" into "}:\" so an ID prefix reads like a drive root. The second pair
                ' collapses a doubled backslash, e.g. "{id}\\Music" → "{id}:\\Music" →
                ' "{id}:\Music".
                newpath = Replace(newpath, "}\", "}:\")
                oth = Replace(oth, "}\", "}:\")
                newpath = Replace(newpath, "}:\\", "}:\")
                oth = Replace(oth, "}:\\", "}:\")

                Liste_OrdnerEndgueltig.Add(newpath & "¦" & oth & "¦" & node.Text & "¦" & foldername)
            End If

            ' Recursion runs for every child, recorded or not, so folders below an unmatched node
            ' are still visited.
            RecursiveTreenodes(node)
        Next

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Controls are disabled first so OK cannot be triggered again while the long work runs;
        ' DoEvents lets the progress tab paint.
        Me.Panel_OKAbbrechen.Enabled = False
        Me.btn_RefreshDriveList.Enabled = False
        Me.ItemPanel1.Enabled = False
        Me.ControlBox = False

        ' Dispatch is by the selected tab's name; any other tab skips straight to the list reload.
        Select Case Me.TabControl1.SelectedTab.Name
            Case Me.Tab_Daten.Name
                Me.TabControl1.SelectedTab = Me.Tab_Archivieren
                My.Application.DoEvents()

                ' The statements are only queued in ArrayList_Inserts, all keyed by currDiskID,
                ' before Uebernahme_Daten is called.
                Me.ArrayList_Inserts.Add("UPDATE DiskList SET DiskBezeichnung='" & Remove_Sonderzeichen(Me.txt_Bezeichnung.Text, True, 250, False) & "' WHERE DiskID='" & currDiskID & "'")
                Me.ArrayList_Inserts.Add("UPDATE DiskList SET DiskNotiz='" & Remove_Sonderzeichen(Me.txt_Datentraegernotiz.Text, True, 60000, False) & "' WHERE DiskID='" & currDiskID & "'")
                Me.ArrayList_Inserts.Add("UPDATE DiskList SET DNo1='" & Remove_Sonderzeichen(Me.txt_DatentraegerNr.Text, True, 250, False) & "' WHERE DiskID='" & currDiskID & "'")
                Me.ArrayList_Inserts.Add("UPDATE DiskList SET Aufbewahrung='" & Remove_Sonderzeichen(Me.txt_Aufbewahrungsort.Text, True, 250, False) & "' WHERE DiskID='" & currDiskID & "'")

                'Kategorie
                Dim cbo As ComboItem = CType(Me.cbo_Kategorie.SelectedItem, ComboItem)
                ' Requires a selected category; with none, cbo is Nothing and reading Tag throws.
                Me.ArrayList_Inserts.Add("UPDATE DiskList SET KateID='" & Remove_Sonderzeichen(cbo.Tag, True, 250, False) & "' WHERE DiskID='" & currDiskID & "'")

                Uebernahme_Daten()
            Case Me.Tab_AudioCD.Name
                Me.TabControl1.SelectedTab = Me.Tab_Archivieren
                My.Application.DoEvents()
                Uebernahme_AudioCD()
        End Select

        Me.TabControl1.SelectedTab = Me.Tab_MainListeLaden
        My.Application.DoEvents()

        ' Pumps messages until the loading flag clears, so the reload below does not overlap a
        ' running one.
        While DatentraegListeWirdGeladen
            My.Application.DoEvents()
        End While

        frmMain.Datentraegerliste_Laden(False)

        Me.Close()
    End Sub

    Private Sub Uebernahme_AudioCD()
        Dim command As OleDbCommand
        Dim connection As OleDbConnection
        Dim di As DriveInfo
        Dim volLabel As String
        Dim sql As String

        Dim BildDateien() As String
        ' Only top-level *.jpg files are removed, and a failed delete is ignored. GetFiles throws
        ' if the AudioCDs folder is missing.
        BildDateien = Directory.GetFiles(CacheOrdner & "AudioCDs\", "*" & ".jpg", SearchOption.TopDirectoryOnly)
        For ii As Int32 = 0 To UBound(BildDateien)
            Try
                File.Delete(BildDateien(ii))
            Catch ex As Exception

            End Try
        Next

        ' Lower-case GUID in braces, e.g. "{3f2a…}". It names the database file and the zip and
        ' fills DiskID in both tables.
        currDiskID = "{" & Trim(LCase(Guid.NewGuid.ToString)) & "}"

        ' The template is extracted to the session temp folder, then moved to the new name;
        ' File.Move throws if the target already exists.
        WP.Entpacke_AusTools("Disk.dscdb", GB_Helper.SessionTemp, False, False)
        File.Move(GB_Helper.SessionTemp & "Disk.dscdb", GlobalSettings.Ordner_Datenbank & currDiskID & ".dscdb")

        ' The %DB% placeholder in the connection string template is replaced by the new file's
        ' path.
        Dim cn As New OleDbConnection(Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & currDiskID & ".dscdb"))
        Dim cm As New OleDbCommand
        cm.Connection = cn

        cn.Open()

        ' Grid row 0 is skipped. Nmmr is zero-based and ACTrackNo one-based: grid row 1 gives Nmmr
        ' 0 and ACTrackNo 1. Column 1 supplies the title, column 2 the duration.
        For ii As Int32 = 1 To Me.Grid_AudioCDTracks.Rows.Count - 1
            Dim sql2 As String
            Dim neuFullPath As String

            sql2 = "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Groesse, Attr, LastWrite, PicW, PicH, PicRes, SuchIndex, ID3Album, ID3Artist, ID3Genre, "
            sql2 &= "ID3Title, ID3Track, ID3Year, ID3Bitrate, ID3Duration, ACTrackNo, ACTitle, ACDuration, Notiz, PrevExist, MInfo) VALUES ("

            sql2 &= "'" & currDiskID & "', "
            ' "###########0" prints the integer with no grouping and at least one digit, so 0
            ' gives "0".
            sql2 &= Format(ii - 1, "###########0") & ", '\', "
            sql2 &= "'', '', 0, '', "
            sql2 &= Datum_zu_AccessString(Now.Date) & ", "
            sql2 &= "0, 0, 0, "
            ' Album and artist are joined by a space, but the title is appended directly: "A B" &
            ' "T" gives "A BT".
            neuFullPath = (Me.txt_AudioCD_Album.Text & " " & Me.txt_AudioCD_Artist.Text) + Me.Grid_AudioCDTracks.GetData(ii, 1)
            sql2 &= "'" & Remove_Sonderzeichen(neuFullPath, True, 60000, False) & "', "
            sql2 &= "'', '', '', '', '', '', 0, '', "
            sql2 &= Format(ii, "###########0") & ", "
            sql2 &= "'" & Remove_Sonderzeichen(Me.Grid_AudioCDTracks.GetData(ii, 1), True, 250, False) & "', "
            sql2 &= "'" & Remove_Sonderzeichen(Me.Grid_AudioCDTracks.GetData(ii, 2), True, 250, False) & "', "
            sql2 &= "'', 0, 0)"

            cm.CommandText = sql2
            cm.ExecuteNonQuery()
        Next

        cn.Close()
        cn.Dispose()

        connection = New OleDbConnection(oConnConStr)
        command = New OleDbCommand
        command.Connection = connection
        connection.Open()
        Try

            ' Backslashes in currLW are swapped for slashes before building DriveInfo. The label
            ' is read in its own Try and falls back to empty.
            di = New DriveInfo(Replace(currLW, "\", "/"))
            volLabel = ""
            Try
                volLabel = di.VolumeLabel
            Catch ex As Exception
            End Try

            sql = "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, DrAvailableFreeSpace, DrDriveFormat, DrDriveType, DrName, "
            sql &= "DrTotalFreeSpace, DrTotalSize, DrVolumeLabel, DiskNotiz, OrigDriveLetter, ACAlbum, ACArtist, ACGenre, ACNote, ACYear, DNo1, Dno2, "
            sql &= "FolderArr, Coverbild, KateID, Filter, Aufbewahrung) VALUES ("

            ' The literals 1, 1 fill internTyp and DrIcon. ArchivDatum keeps the time, while the
            ' track rows store only today's date.
            sql &= "'" & currDiskID & "', 1, 1, "
            sql &= Datum_zu_AccessString(Now) & ", "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Album.Text, True, 250, False) & "', "
            ' The other DriveInfo properties are unguarded; an exception here propagates after
            ' Finally closes the connection.
            sql &= Format(di.AvailableFreeSpace, "#######################0") & ", "
            sql &= "'" & Remove_Sonderzeichen(di.DriveFormat, True, 250, False) & "', "
            sql &= Format(CInt(di.DriveType), "###0") & ", "
            sql &= "'" & Remove_Sonderzeichen(di.Name, True, 250, False) & "', "
            sql &= Format(di.TotalFreeSpace, "#######################0") & ", "
            sql &= Format(di.TotalSize, "#######################0") & ", "
            sql &= "'" & Remove_Sonderzeichen(volLabel, True, 250, False) & "', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Notiz.Text, True, 60000, False) & "', "
            ' OrigDriveLetter is currLW's first character, which is "\" for paths starting with a
            ' backslash.
            sql &= "'" & Strings.Left(currLW, 1) & "', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Album.Text, True, 250, False) & "', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Artist.Text, True, 250, False) & "', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Genre.Text, True, 250, False) & "', "
            sql &= "'', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Year.Text, True, 250, False) & "', "
            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_Nummer.Text, True, 250, False) & "', 0, "
            sql &= "'', '', "

            'Kategorie
            Dim cbo As ComboItem = CType(Me.cbo_AudioCD_Kategorie.SelectedItem, ComboItem)
            ' The category needs a selection, as on the data tab. The empty string after it fills
            ' Filter.
            sql &= "'" & Remove_Sonderzeichen(cbo.Tag, True, 250, False) & "', '', "

            sql &= "'" & Remove_Sonderzeichen(Me.txt_AudioCD_AufbewOrt.Text, True, 250, False) & "')"

            command.CommandText = sql
            command.ExecuteNonQuery()

        Finally
            connection.Close()
            connection.Dispose()
        End Try

        Try
            ' Old icon files are removed first so the PNG saves below write fresh files; a missing
            ' file is ignored.
            File.Delete(GB_Helper.SessionTemp & "Driveicon_16.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "Driveicon_32.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "DriveiconOrig_16.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "DriveiconOrig_32.png")
        Catch ex As Exception
        End Try

        My.Resources.DR_AudioCD_16.Save(GB_Helper.SessionTemp & "Driveicon_16.png", ImageFormat.Png)
        My.Resources.DR_AudioCD_32.Save(GB_Helper.SessionTemp & "Driveicon_32.png", ImageFormat.Png)

        My.Resources.DR_AudioCD_16.Save(GB_Helper.SessionTemp & "DriveiconOrig_16.png", ImageFormat.Png)
        My.Resources.DR_AudioCD_32.Save(GB_Helper.SessionTemp & "DriveiconOrig_32.png", ImageFormat.Png)


        Xceed.Zip.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

        ' The archive is named after the disk ID. Settings between BeginUpdate and EndUpdate are
        ' applied as one batch, and Create runs only when the file is new.
        Dim arch As ZipArchive = New ZipArchive(New Xceed.FileSystem.DiskFile(GlobalSettings.Ordner_Datenbank & currDiskID & ".DSC3extended2"))
        With arch
            .BeginUpdate()
            .AllowSpanning = False
            .DefaultCompressionLevel = DSC3Extended_CompressionLevel
            .DefaultCompressionMethod = DSC3Extended_CompressionMethod
            .DefaultEncryptionMethod = DSC3Extended_EncryptionMethod
            .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
            .DefaultEncryptionStrength = 256
            If Not .Exists Then .Create()

            Dim fl As Xceed.FileSystem.DiskFile = New Xceed.FileSystem.DiskFile(GB_Helper.SessionTemp & "Driveicon_32.png")
            ' Overwrite True replaces an existing entry of the same name, so rerunning does not
            ' duplicate icons.
            Dim flZIP As ZippedFile = fl.CopyTo(arch, True)

            Dim fl2 As Xceed.FileSystem.DiskFile = New Xceed.FileSystem.DiskFile(GB_Helper.SessionTemp & "Driveicon_16.png")
            Dim flZIP2 As ZippedFile = fl2.CopyTo(arch, True)

            .EndUpdate()
        End With

        Try
            ' All four temp icon files are removed after zipping, again ignoring failures.
            File.Delete(GB_Helper.SessionTemp & "Driveicon_16.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "Driveicon_32.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "DriveiconOrig_16.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(GB_Helper.SessionTemp & "DriveiconOrig_32.png")
        Catch ex As Exception
        End Try
    End Sub

End Class
