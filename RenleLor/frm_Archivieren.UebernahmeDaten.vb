' Finishes archiving one disk, identified by currDiskID. If any of the three extended files for
' that disk is in SessionTemp, it first saves the chosen drive icon at 16 and 32 pixels, adds both
' icons to the second extended file as a zip archive, and moves all three extended files into the
' database folder, copying as a fallback. It then unpacks a template media database, renames it
' after the disk ID, and runs four queued batches of SQL statements against it while ProgressBar2
' climbs in quarters from 0 towards 100. That database is closed and moved to the database folder,
' then the statements in ArrayList_Inserts run against the main database. The routine relies on
' state filled elsewhere in the class (currDiskID, PreviewFolder and the five ArrayLists), and it
' finishes by removing the folder list and the preview folder.
Imports System.IO
Imports System.IO.Directory
Imports System.Data.OleDb

Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Management
Imports System.Web.Services
Imports System.Net.Sockets
Imports System.Diagnostics.Process
Imports CircleProgresswait


Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.PanelEx

Imports System.IO.Compression

Imports Xceed.Zip
Imports Xceed.FileSystem

Imports DevComponents.Editors

Imports NewGenerationFileVersion
Imports DevComponents.Editors.IntegerInput

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub Uebernahme_Daten()
        'MediaDB importieren
        Dim CMD_NewDB As OleDbCommand
        Dim connMedia As OleDbConnection

        Dim CMD_MainDB As OleDbCommand
        Dim connMain As OleDbConnection

        ' The per-disk cache path is the global cache folder plus "Media\", the disk ID and a
        ' trailing backslash, so a disk ID of "A7" gives ...Media\A7\.
        Dim CacheOrdner As String = WP_Module1.CacheOrdner + "Media\" + currDiskID + "\"

        ProgressBar2.Value = 0
        GB_Helper.GBFF.MakeDir(CacheOrdner)

        ' Only the top level of PreviewFolder is listed, and the array is used here just for its
        ' length.
        Dim Bild() As String = System.IO.Directory.GetFiles(PreviewFolder, "*.*", System.IO.SearchOption.TopDirectoryOnly)

        ' Sums every unit of work: the preview files, the main-database statements, one extra, and
        ' the four media-database batches. For example, 3 preview files, 10 main statements and
        ' four batches of 5 give 3 + 10 + 1 + 20 = 34.
        Dim InsertCount As Double = Bild.Length + ArrayList_Inserts.Count + 1 + ArrayList_FileInserts1.Count + ArrayList_FileInserts2.Count + ArrayList_FileInserts3.Count + ArrayList_FileInserts4.Count

        ' The checks are joined with Or rather than OrElse, so all three Exists calls run. The
        ' block is entered when at least one of the three extended files for this disk is in
        ' SessionTemp.
        If IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended1") = True Or IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2") = True Or IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended3") = True Then
            Try
                ' Older copies in the database folder are removed first because the two-argument
                ' File.Move below throws when the destination already exists. A failed delete is
                ' ignored, and that move then fails as well.
                IO.File.Delete(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended1")
            Catch ex As Exception

            End Try

            Try
                IO.File.Delete(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended2")
            Catch ex As Exception

            End Try

            Try
                IO.File.Delete(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended3")
            Catch ex As Exception

            End Try

            ' Leftover icon files from an earlier run are cleared because the File.Copy calls in
            ' cases 33 and 34 do not overwrite and would otherwise throw.
            Try
                IO.File.Delete(GB_Helper.SessionTemp + "Driveicon_32.png")
            Catch ex As Exception

            End Try

            Try
                IO.File.Delete(GB_Helper.SessionTemp + "Driveicon_16.png")
            Catch ex As Exception

            End Try

            ' Indexes 0 to 32 write a bundled resource pair as PNG files. Index 33 copies an icon
            ' pair out of PreviewFolder, and index 34 copies the CustomIcon pair already in
            ' SessionTemp. Any other index, such as -1 with nothing selected, writes no icons, and
            ' the Exists checks before zipping then skip them.
            Select Case cbo_DriveIcon.SelectedIndex
                Case 0
                    My.Resources.DR_CDRom_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_CDRom_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 1
                    My.Resources.DR_AudioCD_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_AudioCD_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 2
                    My.Resources.DR_Fixed_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_Fixed_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 3
                    My.Resources.DR_Fixed_C_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_Fixed_C_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 4
                    My.Resources.DR_Network_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_Network_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 5
                    My.Resources.DR_Removeable_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_Removeable_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 6
                    My.Resources.DR_Other_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.DR_Other_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 7
                    My.Resources.Drive07_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive07_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 8
                    My.Resources.Drive08_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive08_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 9
                    My.Resources.Drive09_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive09_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 10
                    My.Resources.Drive10_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive10_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 11
                    My.Resources.Drive11_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive11_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 12
                    My.Resources.Drive12_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive12_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 13
                    My.Resources.Drive13_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive13_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 14
                    My.Resources.Drive14_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive14_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 15
                    My.Resources.Drive15_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive15_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 16
                    My.Resources.Drive16_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive16_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 17
                    My.Resources.Drive17_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive17_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 18
                    My.Resources.Drive18_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive18_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 19
                    My.Resources.Drive19_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive19_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 20
                    My.Resources.Drive20_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive20_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 21
                    My.Resources.Drive21_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive21_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 22
                    My.Resources.Drive22_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive22_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 23
                    My.Resources.Drive23_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive23_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 24
                    My.Resources.Drive24_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive24_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 25
                    My.Resources.Drive25_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive25_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 26
                    My.Resources.Drive26_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive26_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 27
                    My.Resources.Drive27_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive27_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 28
                    My.Resources.Drive28_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive28_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 29
                    My.Resources.Drive29_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive29_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 30
                    My.Resources.Drive30_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive30_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 31
                    My.Resources.Drive31_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive31_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                Case 32
                    My.Resources.Drive32_16.Save(GB_Helper.SessionTemp + "Driveicon_16.png", System.Drawing.Imaging.ImageFormat.Png)
                    My.Resources.Drive32_32.Save(GB_Helper.SessionTemp + "Driveicon_32.png", System.Drawing.Imaging.ImageFormat.Png)

                ' Copy failures are swallowed, so a missing source icon means that icon is simply
                ' left out of the archive.
                Case 33
                    Try
                        IO.File.Copy(PreviewFolder + "Driveicon_32.png", GB_Helper.SessionTemp + "Driveicon_32.png")
                    Catch ex As Exception

                    End Try

                    Try
                        IO.File.Copy(PreviewFolder + "Driveicon_16.png", GB_Helper.SessionTemp + "Driveicon_16.png")
                    Catch ex As Exception

                    End Try


                ' This case expects CustomIcon_32.png and CustomIcon_16.png to be in SessionTemp
                ' already. If they are not, no icon is produced.
                Case 34
                    Try
                        IO.File.Copy(GB_Helper.SessionTemp + "CustomIcon_32.png", GB_Helper.SessionTemp + "Driveicon_32.png")
                    Catch ex As Exception

                    End Try

                    Try
                        IO.File.Copy(GB_Helper.SessionTemp + "CustomIcon_16.png", GB_Helper.SessionTemp + "Driveicon_16.png")
                    Catch ex As Exception

                    End Try

            End Select

            Xceed.Zip.Licenser.LicenseKey = "YOUR_XCEED_ZIP_LICENSE_KEY"

            ' The archive is the second extended file inside SessionTemp. The block can also be
            ' entered when only the first or third file exists, and in that case the archive is
            ' created fresh below.
            Dim Archiv As ZipArchive = New ZipArchive(New DiskFile(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2"))

            ' Compression and encryption come from the WP_Module1 settings, spanning is off so the
            ' archive stays a single file, and temporary data goes to SessionTemp\tmp\.
            With Archiv
                .AllowSpanning = False
                .DefaultCompressionLevel = WP_Module1.DSC3Extended_CompressionLevel
                .DefaultCompressionMethod = WP_Module1.DSC3Extended_CompressionMethod
                .DefaultEncryptionMethod = WP_Module1.DSC3Extended_EncryptionMethod
                .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
                .DefaultEncryptionStrength = 256
                .TempFolder = New DiskFolder(GB_Helper.SessionTemp + "tmp\")

                If .Exists = False Then .Create()
                'Driveicon_32 Diskfile On SessionTemp
                Dim DW_DI_32 As DiskFile = New DiskFile(GB_Helper.SessionTemp + "Driveicon_32.png")
                Dim DW_DI_32_Z As ZippedFile = Nothing
                ' The icon is added only if the PNG really exists. The True argument lets an entry
                ' with the same name already in the archive be replaced rather than failing.
                If IO.File.Exists(GB_Helper.SessionTemp + "Driveicon_32.png") Then DW_DI_32_Z = CType(DW_DI_32.CopyTo(Archiv, True), ZippedFile)

                'Driveicon_16 Diskfile On SessionTemp
                Dim DW_DI_16 As DiskFile = New DiskFile(GB_Helper.SessionTemp + "Driveicon_16.png")
                Dim DW_DI_16_Z As ZippedFile = Nothing
                If IO.File.Exists(GB_Helper.SessionTemp + "Driveicon_16.png") Then DW_DI_16_Z = CType(DW_DI_16.CopyTo(Archiv, True), ZippedFile)

            End With

            ' The loose icon files are deleted once they are inside the archive, so SessionTemp
            ' does not carry them into the next run.
            Try
                IO.File.Delete(GB_Helper.SessionTemp + "Driveicon_32.png")
            Catch ex As Exception

            End Try

            Try
                IO.File.Delete(GB_Helper.SessionTemp + "Driveicon_16.png")
            Catch ex As Exception

            End Try

            Try
                ' Any failed move is swallowed here and handled by the copy fallback that follows.
                ' A move also fails simply because its source file was never created in
                ' SessionTemp.
                IO.File.Move(GB_Helper.SessionTemp + currDiskID + ".DSC3extended1", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended1")
            Catch ex As Exception

            End Try

            Try
                IO.File.Move(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended2")
            Catch ex As Exception

            End Try

            Try
                IO.File.Move(GB_Helper.SessionTemp + currDiskID + ".DSC3extended3", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended3")
            Catch ex As Exception

            End Try

            ' This is a fallback for a move that failed. When the target is still missing and the
            ' source is still in SessionTemp, the file is copied with overwrite and the temporary
            ' copy is deleted once the target exists.
            If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended1") = False And IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended1") = True Then
                ' Copying with overwrite still works when a partial or locked target blocked the
                ' move.
                Try
                    IO.File.Copy(GB_Helper.SessionTemp + currDiskID + ".DSC3extended1", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended1", True)
                Catch ex As Exception

                End Try

                Try
                    ' The temporary file is deleted only if the copy produced a target, so a
                    ' failed copy keeps the only copy in SessionTemp.
                    If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended1") Then IO.File.Delete(GB_Helper.SessionTemp + currDiskID + ".DSC3extended1")
                Catch ex As Exception

                End Try
            End If

            ' The second extended file, which holds the icon archive, gets the same copy fallback
            ' as the first.
            If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended2") = False And IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2") = True Then
                Try
                    IO.File.Copy(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended2", True)
                Catch ex As Exception

                End Try

                Try
                    If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended2") Then IO.File.Delete(GB_Helper.SessionTemp + currDiskID + ".DSC3extended2")
                Catch ex As Exception

                End Try
            End If

            ' The third extended file gets the same copy fallback.
            If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended3") = False And IO.File.Exists(GB_Helper.SessionTemp + currDiskID + ".DSC3extended3") = True Then
                Try
                    IO.File.Copy(GB_Helper.SessionTemp + currDiskID + ".DSC3extended3", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended3", True)
                Catch ex As Exception

                End Try

                Try
                    If IO.File.Exists(WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".DSC3extended3") Then IO.File.Delete(GB_Helper.SessionTemp + currDiskID + ".DSC3extended3")
                Catch ex As Exception

                End Try
            End If

        End If

        ' Runs whether or not the extended files existed. The next line expects this call to leave
        ' Disk.dscdb in SessionTemp.
        WP.Entpacke_AusTools("Disk.dscdb", GB_Helper.SessionTemp, False, False)
        ' Renaming to the disk ID is not wrapped in Try. If the template is missing, or a file
        ' with the target name is already in SessionTemp, the exception ends the routine before
        ' any statement runs.
        IO.File.Move(GB_Helper.SessionTemp + "Disk.dscdb", GB_Helper.SessionTemp + currDiskID + ".dscdb")
        ' The connection string template has a %DB% placeholder, which is replaced with the full
        ' path of the renamed database.
        connMedia = New OleDbConnection(Replace(WP_Module1.Files_oConnConStr, "%DB%", GB_Helper.SessionTemp + currDiskID + ".dscdb"))
        CMD_NewDB = New OleDbCommand

        CMD_NewDB.Connection = connMedia
        connMedia.Open()

        'UpdateItem in das MediaDB übertragen
        For u As Integer = 0 To ArrayList_FileInserts1.Count - 1

            ' Empty entries are skipped entirely, so they neither run nor move the progress bar. A
            ' statement that fails is ignored and the rest of the batch still runs.
            If ArrayList_FileInserts1.Item(u) <> "" Then
                CMD_NewDB.CommandText = ArrayList_FileInserts1.Item(u)
                Try
                    CMD_NewDB.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                ' The first batch fills 0 to 25 of the bar. With 200 statements and u = 100, 100 /
                ' 200 * 25 = 12.5, which the conversion to Integer rounds to the even value 12.
                ' Because u stops at Count - 1, this batch never quite reaches 25.
                Dim ProgCount As Integer = (CDbl(u) / ArrayList_FileInserts1.Count) * 25

                ' The bar is only ever raised, which avoids a repaint for every statement.
                ' DoEvents lets the form repaint and respond during long batches.
                If ProgCount > ProgressBar2.Value Then
                    ProgressBar2.Value = ProgCount
                    ProgressBar2.Refresh()
                    My.Application.DoEvents()
                End If
            End If

        Next

        ' The batch is replaced with a new empty list once it has run, and RamMinimize is called,
        ' so its statements cannot be replayed later.
        ArrayList_FileInserts1 = New ArrayList
        RamMinimize()

        For u As Integer = 0 To ArrayList_FileInserts2.Count - 1

            If ArrayList_FileInserts2.Item(u) <> "" Then
                CMD_NewDB.CommandText = ArrayList_FileInserts2.Item(u)
                Try
                    CMD_NewDB.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                ' The second batch maps onto 25 to 50. With 4 statements and u = 3, 0.75 * 25 =
                ' 18.75 rounds to 19, and adding 25 gives 44.
                Dim ProgCount As Integer = CInt((CDbl(u) / ArrayList_FileInserts2.Count) * 25) + 25

                If ProgCount > ProgressBar2.Value Then
                    ProgressBar2.Value = ProgCount
                    ProgressBar2.Refresh()
                    My.Application.DoEvents()
                End If
            End If

        Next

        ArrayList_FileInserts2 = New ArrayList
        ' Each batch is released before the next one starts, so only one batch of statements is
        ' still held in memory at a time.
        RamMinimize()

        For u As Integer = 0 To ArrayList_FileInserts3.Count - 1

            If ArrayList_FileInserts3.Item(u) <> "" Then
                CMD_NewDB.CommandText = ArrayList_FileInserts3.Item(u)
                Try
                    CMD_NewDB.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                ' The third batch maps onto 50 to 75, using the same formula shifted by 50.
                Dim ProgCount As Integer = CInt((CDbl(u) / ArrayList_FileInserts3.Count) * 25) + 50

                If ProgCount > ProgressBar2.Value Then
                    ProgressBar2.Value = ProgCount
                    ProgressBar2.Refresh()
                    My.Application.DoEvents()
                End If
            End If

        Next

        ' The third batch is released before the last one runs.
        ArrayList_FileInserts3 = New ArrayList
        RamMinimize()

        For u As Integer = 0 To ArrayList_FileInserts4.Count - 1

            If ArrayList_FileInserts4.Item(u) <> "" Then
                CMD_NewDB.CommandText = ArrayList_FileInserts4.Item(u)
                Try
                    CMD_NewDB.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                ' The fourth batch maps onto 75 to 100. Its last statement sets the bar just below
                ' 100, for example 75 + 24 = 99 for 25 statements, where u = 24 gives 24 / 25 *
                ' 25.
                Dim ProgCount As Integer = CInt((CDbl(u) / ArrayList_FileInserts4.Count) * 25) + 75

                If ProgCount > ProgressBar2.Value Then
                    ProgressBar2.Value = ProgCount
                    ProgressBar2.Refresh()
                    My.Application.DoEvents()
                End If
            End If

        Next

        ArrayList_FileInserts4 = New ArrayList
        RamMinimize()

        ' The media database is closed and disposed before the move below, so the file is no
        ' longer held open while it is relocated.
        connMedia.Close()
        connMedia.Dispose()

        Try
            ' A failed move is swallowed and leaves the finished media database in SessionTemp
            ' under the disk ID name.
            IO.File.Move(GB_Helper.SessionTemp + currDiskID + ".dscdb", WP_Module1.GlobalSettings.Ordner_Datenbank + currDiskID + ".dscdb")
        Catch ex As Exception

        End Try

        ' The main database uses its own connection string with no placeholder substitution.
        connMain = New OleDbConnection(WP_Module1.oConnConStr)
        CMD_MainDB = New OleDbCommand

        CMD_MainDB.Connection = connMain
        connMain.Open()

        ' These statements skip empty entries and swallow failures like the media batches, but
        ' they do not move the progress bar. Unlike the four batches, ArrayList_Inserts is not
        ' cleared afterwards.
        For i As Integer = 0 To ArrayList_Inserts.Count - 1

            If ArrayList_Inserts.Item(i) <> "" Then
                CMD_MainDB.CommandText = ArrayList_Inserts.Item(i)
                Try
                    CMD_MainDB.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If

        Next

        connMain.Close()
        connMain.Dispose()

        Try
            ' The folder list sits in a subfolder of SessionTemp named after the disk ID. Deleting
            ' it is best effort.
            File.Delete(GB_Helper.SessionTemp + currDiskID + "\Folder.lst")
        Catch ex As Exception

        End Try

        ' The preview folder is removed last, after case 33 above has already copied any icons it
        ' needed out of it.
        GB_Helper.GBFF.DeleteDir(PreviewFolder, False)

    End Sub
End Class
