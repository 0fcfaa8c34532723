' Three worker routines walk the shared file list Liste_Dateien and build a preview for each
' supported file, stored under its list index: spreadsheets (xls, xlsx, csv) become a row-limited
' xlsx copy plus extracted plain text, psd/pcx/tif/tga files go through
' WP.LEAD_getImgInfo_and_Thumb, and jpg/png/bmp/gif files are scaled down to JPEG thumbnails with
' GDI+. Results are written into the parallel lists Arr_ExcelDateien, Arr_SuchIndex,
' Arr_LEADBilder and Arr_StandardBilder at the same index as the source file, so each routine
' first pads its lists with empty strings. Each loop stops early when its Cancel flag is set or
' the cancel button is disabled. At the end it clears its Running flag and sets its Done flag,
' which is how other code can tell the work has finished.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Imaging
Imports System


Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "get Infos"
    ''' <summary>
    ''' Padding both lists up front keeps the later Item(ii) writes in range; entries for skipped
    ''' files stay empty.
    ''' </summary>
    Private Sub get_ExcelInfos()
        While Arr_ExcelDateien.Count < Liste_Dateien.Count
            Arr_ExcelDateien.Add("")
        End While
        While Arr_SuchIndex.Count < Liste_Dateien.Count
            Arr_SuchIndex.Add("")
        End While

        ' One grid is reused for every file and reset before each load, then disposed once after
        ' the loop.
        Dim myFlexGrid As New C1FlexGrid

        For ii As Integer = 0 To Liste_Dateien.Count - 1
            Try
                ' The extension is the text after the last dot, so names without a dot are
                ' skipped. Files whose path starts with PreviewFolder (compared
                ' case-insensitively) are skipped too, so generated previews are never processed
                ' again.
                Dim parts As String() = Split(Liste_Dateien(ii), ".")
                If UBound(parts) > 0 AndAlso (LCase(Strings.Left(Liste_Dateien(ii), Len(PreviewFolder))) <> LCase(PreviewFolder)) Then
                    Select Case Trim(LCase(parts(UBound(parts))))


                        Case "xls", "xlsx", "csv"

                            ' If FileInfo throws, size stays 0, and the file then passes the size
                            ' check only when minSize_Excel is 0.
                            Dim size As Integer = 0
                            Try
                                Dim fi As New System.IO.FileInfo(Liste_Dateien(ii))
                                size = fi.Length
                            Catch ex As Exception
                            End Try


                            ' The minimum is configured in KB; for example minSize_Excel = 5
                            ' requires at least 5120 bytes.
                            If size >= CUsettings.Archivieren.minSize_Excel * 1024 AndAlso size <= MaxFileSize Then


                                '---- Ram Reinigung
                                If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then RamMinimize()
                                '-------------------

                                PreviewFilename = Liste_Dateien(ii)

                                If DebugInfo Then
                                    ' Each debug entry gets its own log file, named from the
                                    ' current time down to ten-thousandths of a second.
                                    File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_E_Info.log", Format(Now, "g") & vbTab & "get_ExcelInfos: " + Liste_Dateien(ii) + vbNewLine)
                                End If


                                ' Previews are spread over numbered subfolders by ii / 1000
                                ' rounded with CInt; for example ii = 600 goes to folder "1\" and
                                ' ii = 1499 also to "1\".
                                Dim PreviewFolderN As String = Format(CInt(ii / 1000), "########0") & "\"
                                If Not Directory.Exists(PreviewFolder & PreviewFolderN) Then
                                    Try : Directory.CreateDirectory(PreviewFolder & PreviewFolderN) : Catch ex As Exception : End Try
                                End If

                                ' The preview is named by the list index, so ii = 1234 gives
                                ' "1\1234.xlsx" under PreviewFolder.
                                Dim PreviewFilenameN As String = PreviewFolder & PreviewFolderN & Format(ii, "###########0") & ".xlsx"


                                If myFlexGrid Is Nothing Then myFlexGrid = New C1FlexGrid
                                With myFlexGrid
                                    ' Shrinking to one row and one column with no fixed rows or
                                    ' columns, then clearing, keeps the previous file's shape and
                                    ' content out of the next load.
                                    .Rows.Fixed = 0 : .Rows.Count = 1
                                    .Cols.Fixed = 0 : .Cols.Count = 1
                                    .Clear(ClearFlags.All)

                                    Dim xlsOpen As Boolean = False
                                    Dim xlsFile As String = Liste_Dateien(ii)


                                    ' The loader is chosen by extension. A load that throws leaves
                                    ' xlsOpen False, and the file is then silently skipped with no
                                    ' entry set.
                                    Select Case Trim(LCase(parts(UBound(parts))))
                                        Case "xls"
                                            Try
                                                .LoadExcel(xlsFile, FileFlags.None)
                                                xlsOpen = True
                                            Catch ex As Exception
                                            End Try

                                        Case "xlsx"
                                            Try
                                                .LoadExcel(xlsFile, FileFlags.OpenXml)
                                                xlsOpen = True
                                            Catch ex As Exception
                                            End Try

                                        Case "csv"
                                            Try
                                                ' CSV files are read as comma-separated text in the
                                                ' system default encoding.
                                                .LoadGrid(xlsFile, FileFormatEnum.TextComma, FileFlags.None, System.Text.Encoding.Default)
                                                xlsOpen = True
                                            Catch ex As Exception
                                            End Try

                                    End Select

                                    If xlsOpen Then

                                        ' max Zeilen überarbeiten
                                        If .Rows.Count > CUsettings.Archivieren.XLS_Rows Then .Rows.Count = CUsettings.Archivieren.XLS_Rows


                                        ' Both saves come from the same truncated grid: the xlsx
                                        ' is the preview and the tab-separated .tmp copy is only
                                        ' used to extract text. If SaveExcel throws, SaveGrid is
                                        ' not reached.
                                        Try
                                            .SaveExcel(PreviewFilenameN, "Preview", FileFlags.OpenXml)
                                            .SaveGrid(PreviewFilenameN & ".tmp", FileFormatEnum.TextTab, FileFlags.None)
                                        Catch ex As Exception
                                        End Try

                                        ' Only a file whose xlsx preview actually exists is marked
                                        ' and counted.
                                        If File.Exists(PreviewFilenameN) Then
                                            While Arr_ExcelDateien.Count < Liste_Dateien.Count
                                                Arr_ExcelDateien.Add("")
                                            End While

                                            While Arr_SuchIndex.Count < Liste_Dateien.Count
                                                Arr_SuchIndex.Add("")
                                            End While

                                            Dim XL_Inhalt As String = ""
                                            If File.Exists(PreviewFilenameN & ".tmp") Then
                                                Try

                                                    ' Tabs and line breaks are turned into spaces, so
                                                    ' the whole sheet becomes a single line of text.
                                                    XL_Inhalt = Trim(Replace(Replace(File.ReadAllText(PreviewFilenameN & ".tmp"), vbTab, " "), vbNewLine, " "))
                                                    Try
                                                        File.Delete(PreviewFilenameN & ".tmp")
                                                    Catch ex As Exception
                                                    End Try
                                                    Try
                                                        ' The text goes through Remove_Sonderzeichen2 and is
                                                        ' written as UTF-16 into the session temp folder
                                                        ' under currDiskID\s\, named by the list index.
                                                        File.WriteAllText(GB_Helper.SessionTemp & currDiskID & "\s\" & Format(ii, "###########0") & ".txt", Remove_Sonderzeichen2(XL_Inhalt, True, 60000, False), System.Text.Encoding.Unicode)
                                                    Catch ex As Exception
                                                    End Try
                                                    ' The search index entry is set even if the write
                                                    ' above failed.
                                                    Arr_SuchIndex.Item(ii) = currDiskID & "\s\" & Format(ii, "###########0")

                                                Catch ex As Exception : End Try
                                            End If


                                            ' "1" marks a spreadsheet that has a preview.
                                            Arr_ExcelDateien.Item(ii) = "1"

                                            ' The uncleaned text is also written directly into
                                            ' PreviewFolder, not into the numbered subfolder; it
                                            ' is empty when no .tmp file was produced.
                                            File.WriteAllText(PreviewFolder & Format(ii, "") & ".txt", XL_Inhalt, System.Text.Encoding.Unicode)

                                            Info_Anz_ExcelDateien += 1
                                        End If
                                    End If
                                End With


                            End If


                    End Select

                    ' A disabled cancel button counts as a user abort; it is checked after each
                    ' file of a supported type.
                    If Not btn_EinlesenAbbrechen.Enabled Then Exit For ' mittels Abbruch beendet

                End If
            Catch ex As Exception
                ' Any other error for a file pauses for half a second, and the loop then continues
                ' with the next file.
                Threading.Thread.Sleep(500)
            End Try

            If Cancel_Excel Then Exit For

        Next


        ' After the loop, the grid is released and the flags report that the spreadsheet pass is
        ' over.
        myFlexGrid.Dispose()
        myFlexGrid = Nothing
        Running_ExcelDateien = False
        Done_Excel = True

    End Sub

    ''' <summary>
    ''' Handles psd, pcx, tif and tga files by delegating decoding and thumbnail creation to
    ''' WP.LEAD_getImgInfo_and_Thumb, and stores the returned info with a flag saying whether the
    ''' thumbnail exists.
    ''' </summary>
    Private Sub get_LEADBildInfos()
        While Arr_LEADBilder.Count < Liste_Dateien.Count
            Arr_LEADBilder.Add("")
        End While

        For ii As Integer = 0 To Liste_Dateien.Count - 1
            Dim parts As String() = Split(Liste_Dateien(ii), ".")
            ' Uses the same extension and preview-folder filtering as the spreadsheet pass.
            If UBound(parts) > 0 AndAlso (LCase(Strings.Left(Liste_Dateien(ii), Len(PreviewFolder))) <> LCase(PreviewFolder)) Then
                Select Case Trim(LCase(parts(UBound(parts))))


                    Case "psd", "pcx", "tif", "tga"

                        Dim size As Integer = 0
                        Try
                            Dim fi As New System.IO.FileInfo(Liste_Dateien(ii))
                            size = fi.Length
                        Catch ex As Exception
                        End Try


                        ' The size limits are the same as in the spreadsheet pass, but use
                        ' minSize_Bild; this routine calls RamMinimize at a 512 MB working set
                        ' instead of 400.
                        If size >= CUsettings.Archivieren.minSize_Bild * 1024 AndAlso size <= MaxFileSize Then


                            '---- Ram Reinigung
                            If My.Application.Info.WorkingSet / 1024 / 1024 > 512 Then RamMinimize()
                            '-------------------

                            PreviewFilename = Liste_Dateien(ii)

                            If DebugInfo Then
                                File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_L_Info.log", Format(Now, "g") & vbTab & "get_LEADBildInfos: " + Liste_Dateien(ii) + vbNewLine)
                            End If


                            ' Uses the same subfolder bucketing and index naming as the other
                            ' routines, with a .jpg extension.
                            Dim PreviewFolderN As String = Format(CInt(ii / 1000), "########0") & "\"
                            If Not Directory.Exists(PreviewFolder & PreviewFolderN) Then
                                Try : Directory.CreateDirectory(PreviewFolder & PreviewFolderN) : Catch ex As Exception : End Try
                            End If

                            Dim PreviewFilenameN As String = PreviewFolder & PreviewFolderN & Format(ii, "###########0") & ".jpg"

                            ' --- Vorschau einlesen, verkleinern, Pic-Infos mit gleich einlesen
                            Dim info As String = WP.LEAD_getImgInfo_and_Thumb(Liste_Dateien(ii), PreviewFilenameN, CUsettings.Archivieren.PIC_Size)

                            While Arr_LEADBilder.Count < Liste_Dateien.Count
                                Arr_LEADBilder.Add("")
                            End While

                            ' File.Exists gives True, which converts to -1, so -1 * True formats
                            ' as "1" and a missing thumbnail as "0"; an entry looks like info &
                            ' "¦1".
                            Arr_LEADBilder.Item(ii) = info & "¦" & Format(-1 * File.Exists(PreviewFilenameN), "0")

                            Info_Anz_Bilddateien += 1
                            ' A full collection runs after every image, which keeps memory from
                            ' growing across many large files.
                            GC.Collect()

                            ' Unlike the spreadsheet pass, the cancel button is only checked after
                            ' a file that passed the size check.
                            If Not btn_EinlesenAbbrechen.Enabled Then Exit For ' mittels Abbruch beendet

                        End If


                End Select
            End If


            ' Cancel_Bilder is shared with get_StandardBilderInfos, so setting it stops both image
            ' passes.
            If Cancel_Bilder Then Exit For

        Next

        Running_LEADBilder = False
        Done_BilderLEAD = True

    End Sub

    ''' <summary>
    ''' Scales jpg, png, bmp and gif files to thumbnails with GDI+, and records their original
    ''' width, height and horizontal resolution.
    ''' </summary>
    Private Sub get_StandardBilderInfos()

        While Arr_StandardBilder.Count < Liste_Dateien.Count
            Arr_StandardBilder.Add("")
        End While

        For ii As Integer = 0 To Liste_Dateien.Count - 1
            Dim parts As String() = Split(Liste_Dateien(ii), ".")
            If UBound(parts) > 0 AndAlso (LCase(Strings.Left(Liste_Dateien(ii), Len(PreviewFolder))) <> LCase(PreviewFolder)) Then
                Select Case Trim(LCase(parts(UBound(parts))))

                    Case "jpg", "png", "bmp", "gif"

                        Dim size As Integer = 0
                        Try
                            Dim fi As New System.IO.FileInfo(Liste_Dateien(ii))
                            size = fi.Length
                        Catch ex As Exception
                        End Try


                        If size >= CUsettings.Archivieren.minSize_Bild * 1024 AndAlso size <= MaxFileSize Then

                            '---- Ram Reinigung
                            If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then RamMinimize()
                            '-------------------

                            PreviewFilename = Liste_Dateien(ii)

                            If DebugInfo Then
                                File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_I_Info.log", Format(Now, "g") & vbTab & "get_StandardBilderInfos: " + Liste_Dateien(ii) + vbNewLine)
                            End If


                            Dim actImage As New PictureBox
                            Dim ladeOK As Boolean = False
                            ' The image is loaded through a PictureBox; a file that fails to load
                            ' is skipped with no entry set and nothing counted.
                            Try : actImage.Load(Liste_Dateien(ii)) : ladeOK = True : Catch ex As Exception : End Try

                            If ladeOK Then


                                Dim Original_width As Integer = actImage.Image.PhysicalDimension.Width
                                Dim Original_height As Integer = actImage.Image.PhysicalDimension.Height
                                ' The horizontal resolution is a Single that is converted to
                                ' Integer, so for example 72.0 becomes 72.
                                Dim Original_hrez As Integer = actImage.Image.HorizontalResolution

                                Dim width, height As Integer
                                Dim factor As Single = 1

                                ' The factor is the larger side divided by PIC_Size, so the longer
                                ' side ends up at PIC_Size; for example 3000x2000 with PIC_Size
                                ' 300 gives factors 10 and 6.67, uses 10, and yields 300x200.
                                If Original_width = Original_height Then  '  kleinere oder größere Seite ist nach PIC_Size skaliert
                                    factor = Original_width / CUsettings.Archivieren.PIC_Size
                                Else
                                    Dim factor1 As Single = Original_width / CUsettings.Archivieren.PIC_Size
                                    Dim factor2 As Single = Original_height / CUsettings.Archivieren.PIC_Size
                                    factor = If(factor1 > factor2, factor1, factor2)
                                End If
                                ' Images already smaller than PIC_Size are never enlarged; 200x100
                                ' with PIC_Size 300 gives a factor of 0.67, raised to 1, so the
                                ' size stays 200x100.
                                If factor < 1 Then factor = 1

                                ' Integer assignment rounds the scaled sizes, and extreme aspect
                                ' ratios could round to 0, so each side is held at a minimum of 1
                                ' pixel.
                                width = Original_width / factor : height = Original_height / factor
                                If width < 1 Then width = 1
                                If height < 1 Then height = 1

                                Dim tbm As New Bitmap(width, height)

                                '------ bearbeiten
                                Dim graphicImage As Graphics = Graphics.FromImage(tbm)
                                ' Bicubic interpolation with high-quality compositing controls how
                                ' the image looks after downscaling.
                                graphicImage.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                                graphicImage.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                                graphicImage.DrawRectangle(Pens.White, 0, 0, tbm.Width + 5, tbm.Height + 5)

                                Dim drawOK As Boolean = False
                                ' If drawing fails, drawOK stays False: no JPEG is saved, but the
                                ' entry below is still written and ends in "¦0".
                                Try : graphicImage.DrawImage(actImage.Image, 0, 0, width, height) : drawOK = True : Catch ex As Exception : End Try ' bild verkleinern
                                graphicImage.Dispose()
                                ' The source image is released before encoding, so only the small
                                ' bitmap stays in memory.
                                actImage.Image.Dispose()
                                actImage.Dispose()

                                '--- Speicherparameter und Speicherung

                                Dim jgpEncoder As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
                                Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Compression
                                Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters(1)
                                ' JPEG quality 72 is the only encoder parameter passed to Save.
                                Dim myEncoderParameter As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 72L)
                                myEncoderParameters.Param(0) = myEncoderParameter

                                Dim PreviewFolderN As String = Format(CInt(ii / 1000), "########0") & "\"
                                If Not Directory.Exists(PreviewFolder & PreviewFolderN) Then
                                    Try : Directory.CreateDirectory(PreviewFolder & PreviewFolderN) : Catch ex As Exception : End Try
                                End If

                                Try
                                    ' The thumbnail uses the same bucketed, index-based name as in
                                    ' the other routines.
                                    If drawOK Then tbm.Save(PreviewFolder & PreviewFolderN & Format(ii, "###########0") & ".jpg", jgpEncoder, myEncoderParameters)
                                Catch ex As Exception
                                End Try
                                tbm.Dispose()

                                Info_Anz_Bilddateien += 1

                                While Arr_StandardBilder.Count < Liste_Dateien.Count
                                    Arr_StandardBilder.Add("")
                                End While

                                ' The entry has the form width¦height¦resolution¦ and then gets
                                ' "¦1" or "¦0" appended, so a 3000x2000, 72-dpi image with a
                                ' thumbnail gives "3000¦2000¦72¦¦1".
                                Arr_StandardBilder.Item(ii) = Format(Original_width, "###########0") & "¦" & Format(Original_height, "###########0") & "¦" & Format(Original_hrez, "###########0") & "¦"
                                If drawOK AndAlso File.Exists(PreviewFolder & PreviewFolderN & Format(ii, "###########0") & ".jpg") Then
                                    Arr_StandardBilder.Item(ii) += "¦1"
                                Else
                                    Arr_StandardBilder.Item(ii) += "¦0"
                                End If

                                ' The cancel button is checked only after an image that loaded
                                ' successfully.
                                If Not btn_EinlesenAbbrechen.Enabled Then Exit For ' mittels Abbruch beendet

                            End If


                        End If


                End Select
            End If

            If Cancel_Bilder Then Exit For

        Next

        ' The flags tell other code that the standard image pass has finished.
        Running_StandardBilder = False
        Done_BilderStandard = True

    End Sub


    ''' <summary>
    ''' Searches the installed GDI+ encoders linearly for one whose MIME type matches exactly, and
    ''' returns Nothing if none matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing

    End Function

#End Region



End Class
