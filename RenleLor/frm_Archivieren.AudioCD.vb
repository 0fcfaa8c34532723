' Handles the audio-CD part of the archiving form: it clears temporary preview and session
' folders, resets the audio-CD preview, runs a disc lookup through GBFreedb and fills the form
' from the lookup result. AudioCD_Infos locks the form's panels and control box before the lookup,
' and only GBF_Finished unlocks them again, so each lookup must end in a Finished event. Every
' cover, whether from the lookup or a user file, is scaled to 120x120 into a GUID-named PNG under
' SessionTemp. The path of that PNG is kept in pic_AudioCDCover.Tag, which the remove button later
' reads to delete it. SessionTemp, currDiskID, currLW and PreviewFolder are shared form state that
' these methods read.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Drawing2D
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.AdvTree
Imports C1.Win.C1FlexGrid

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shows LangTxt(954) in the status label while it removes the preview folder, the per-disc
    ''' session folder and leftover temp files in SessionTemp, then clears the label at the end.
    ''' </summary>
    Private Sub TempBereinigen()
        lbl_currFilename.Text = LangTxt(954)

        Dim tmpFiles() As String

        Dim di1 As String = PreviewFolder 'Kataloge\Unbekannt_PreviewFolder\bc32...a4e\
        ' With an empty currDiskID this would equal SessionTemp itself, which is why the deletion
        ' below also requires currDiskID to be non-empty.
        Dim di2 As String = SessionTemp & currDiskID & "\" 'Sessiondaten die eine Datei storniert wurde

        Try
            ' Errors such as a missing "s" folder are swallowed, so cleanup always continues.
            Directory.Delete(SessionTemp & currDiskID & "\s\", True) 'Kataloge\Unbekannt_PreviewFolder\bc32...a4e\s\
        Catch ex As Exception
        End Try

        If di1 <> "" AndAlso Directory.Exists(di1) Then
            ' First attempt; if the folder still exists afterwards, the loop below retries file by
            ' file.
            GBFF.DeleteDir(di1, False)

            If Directory.Exists(di1) Then  'Sicherstellen, daß die keine read-only geschotzten, hidden oder system-Dateien, die evtl. unkopierbar waren, irgendwo hier rumliegen
                Dim Failcount As Integer = 0
                ' The loop ends as soon as the folder is gone, or after the fourth pass at the
                ' latest: the pass that raises Failcount to 4 exits through the check at its end,
                ' even if the folder still exists.
                While Directory.Exists(di1)
                    Failcount += 1

                    tmpFiles = Directory.GetDirectories(di1, "*.*", SearchOption.AllDirectories)
                    ' For an empty result UBound returns -1, so the loop body does not run.
                    For ii As Integer = 0 To UBound(tmpFiles)
                        Try
                            SetAttr(tmpFiles(ii), FileAttribute.Normal)
                        Catch ex As Exception
                        End Try
                    Next

                    tmpFiles = Directory.GetFiles(di1, "*.*", SearchOption.AllDirectories)
                    For ii As Integer = 0 To UBound(tmpFiles)
                        Try
                            SetAttr(tmpFiles(ii), FileAttribute.Normal)
                        Catch ex As Exception
                        End Try
                        Try
                            ' Each file is deleted on its own, so one locked file does not stop
                            ' the others from being removed.
                            File.Delete(tmpFiles(ii))
                        Catch ex As Exception
                        End Try
                    Next

                    Try
                        Directory.Delete(di1, True)
                    Catch ex As Exception
                    End Try

                    ' Lets pending window messages run between passes so the form stays responsive
                    ' during the retries.
                    My.Application.DoEvents()
                    If Failcount > 3 Then Exit While
                End While
            End If
        End If

        'Sessiondaten die eine Datei storniert wurde
        If Not di2 = "" And Not di2 = "\" And Not currDiskID = "" AndAlso Directory.Exists(di2) Then
            GBFF.DeleteDir(di2, False)

            If Directory.Exists(di2) Then 'Sicherstellen, daß die keine read-only geschotzten, hidden oder system-Dateien, die evtl. unkopierbar waren, irgendwo hier rumliegen
                Dim Failcount As Integer = 0
                ' Same bounded retry as for the preview folder: at most four passes, each clearing
                ' attributes, deleting files and then the tree.
                While Directory.Exists(di2)
                    Failcount += 1
                    Dim tmpDirs() As String

                    tmpDirs = Directory.GetDirectories(di2, "*.*", SearchOption.AllDirectories)
                    For ii As Integer = 0 To UBound(tmpDirs)
                        Try
                            SetAttr(tmpDirs(ii), FileAttribute.Normal)
                        Catch ex As Exception
                        End Try
                    Next

                    Dim tmpFiles2() As String
                    tmpFiles2 = Directory.GetFiles(di2, "*.*", SearchOption.AllDirectories)
                    For ii As Integer = 0 To UBound(tmpFiles2)
                        Try
                            SetAttr(tmpFiles2(ii), FileAttribute.Normal)
                        Catch ex As Exception
                        End Try
                        Try
                            File.Delete(tmpFiles2(ii))
                        Catch ex As Exception
                        End Try
                    Next

                    Try
                        Directory.Delete(di2, True)
                    Catch ex As Exception
                    End Try

                    My.Application.DoEvents()
                    If Failcount > 3 Then Exit While
                End While
            End If
        End If

        'Catalogging\Temp\... vorherige Sessiondateien 
        GBFF.MakeDir(SessionTemp)


        'Evtl. noch übrigen TXTextcontrol "Reste" im Catalogging\Temp\ löschen
        tmpFiles = Directory.GetFiles(SessionTemp, "*.DSC3extended?", SearchOption.TopDirectoryOnly)
        ' Only the top level of SessionTemp is searched, and files that cannot be deleted are left
        ' in place.
        If Not tmpFiles Is Nothing AndAlso tmpFiles.Length > 0 Then
            For v As Integer = 0 To UBound(tmpFiles)
                Try
                    File.Delete(tmpFiles(v))
                Catch ex As Exception
                End Try
            Next
        End If

        'evtl. von Autocat noch übrgie *.tmp im Catalogging\Temp\ löschen
        tmpFiles = Nothing
        ' The search is again limited to the top level of SessionTemp, and delete errors are
        ' ignored.
        tmpFiles = Directory.GetFiles(SessionTemp, "*.tmp", SearchOption.TopDirectoryOnly)
        If Not tmpFiles Is Nothing AndAlso tmpFiles.Length > 0 Then
            For v As Integer = 0 To UBound(tmpFiles)
                Try
                    File.Delete(tmpFiles(v))
                Catch ex As Exception
                End Try
            Next
        End If

        lbl_currFilename.Text = ""
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that GBF_Finished receives its Finished event. A fresh instance is
    ''' assigned for each lookup and released when the lookup finishes.
    ''' </summary>
    Private WithEvents GBF As GBFreedb

    ''' <summary>
    ''' Puts the placeholder texts LangTxt(975) and LangTxt(976) and a blank cover back in place,
    ''' then builds a track grid with one row per .cda file on the drive, each with a generic "Track
    ''' n" name and "-:--" as its length.
    ''' </summary>
    Private Sub Clear_AudioCD_Preview()
        pic_AudioCDCover.Image = My.Resources.Blank_16
        pic_AudioCDCover.Tag = ""
        btn_AudioCD_Bild.Enabled = True
        btn_AudioCD_BildEntfernen.Enabled = False
        txt_AudioCD_Album.Text = LangTxt(975)
        txt_AudioCD_Artist.Text = LangTxt(976)
        txt_AudioCD_Genre.Text = ""
        txt_AudioCD_Notiz.Text = ""
        txt_AudioCD_Year.Text = ""

        ' currLW is joined with "\" to form the root, e.g. "E:" gives "E:\".
        ' A drive that is not ready or holds no disc leaves the list empty.
        Dim cdatei() As String = New String() {}
        Try
            cdatei = Directory.GetFiles(currLW & "\", "*.cda", SearchOption.TopDirectoryOnly)
        Catch ex As Exception
        End Try


        With Grid_AudioCDTracks
            'Spaltendefinitionen bestimmen
            .BeginUpdate()
            With .Cols
                .MinSize = 20
                .MaxSize = 800
                .Fixed = 1
                .Count = 3
            End With
            With .Rows
                .MinSize = 21
                .MaxSize = 21
                .Fixed = 1
                ' One header row plus one row per track file. For example, 12 .cda files give 13
                ' rows, and a drive with no disc gives the header row only.
                .Count = cdatei.Length + 1
            End With
            ' Clear runs after the counts are set and wipes old content and styles, so the header
            ' texts must be written after it.
            .Clear(ClearFlags.All)
            .SetData(0, 1, LangTxt(977), True)
            .SetData(0, 2, LangTxt(978), True)
            .Cols(0).TextAlign = TextAlignEnum.RightCenter
            .Cols(1).TextAlign = TextAlignEnum.LeftCenter
            .Cols(2).TextAlign = TextAlignEnum.RightCenter
            For t As Integer = 1 To .Rows.Count - 1
                ' Format(t, "##0") has no leading zeros, so row 3 shows "3.".
                .SetData(t, 0, Format(t, "##0") & ".", True)
                .SetData(t, 1, "Track " & Format(t, "##0"), True)
                .SetData(t, 2, "-:--", True)
            Next
            .AutoSizeCols()
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Switches to the Freedb tab and disables the panels and the control box. This keeps the form
    ''' from being closed and blocks a second lookup until GBF_Finished enables them again.
    ''' </summary>
    Private Sub AudioCD_Infos(ByVal Laufwerk As String)
        TabControl1.SelectedTab = Tab_Freedb
        Panel_Refresh.Enabled = False
        ItemPanel1.Enabled = False
        Panel_OKAbbrechen.Enabled = False
        Me.ControlBox = False

        Clear_AudioCD_Preview()
        ' Lets the cleared preview paint before the lookup starts.
        My.Application.DoEvents()

        GBF = New GBFreedb
        GBF.getCDInfos(Laufwerk, Me)
    End Sub

    ''' <summary>
    ''' On success, copies the lookup data into the preview. Whether or not it succeeded, it then
    ''' unlocks the form, returns to the audio-CD tab, releases GBF, deletes the .jpg files in the
    ''' AudioCDs cache folder and enables OK.
    ''' </summary>
    Private Sub GBF_Finished(ByVal CDDBID As String, ByVal CDText As String, ByVal Artist As String, ByVal Album As String, ByVal Genre As String, ByVal Year As String, ByVal Cover_Small_tmp As String, ByVal Cover_Medium_tmp As String, ByVal Cover_Large_tmp As String, ByVal TrackTitle() As String, ByVal TrackDuration() As String, ByVal Success As Boolean) Handles GBF.Finished

        If Success = True Then

            ' Covers are tried largest first, and each is scaled into the same PNG path. For
            ' example, if the large file is missing but the medium one exists, the medium one is
            ' used and the small one is never tried.
            Dim coverOK As Boolean = False
            Dim coverFilename As String = SessionTemp & Guid.NewGuid.ToString & ".png"
            If Cover_Large_tmp <> "" AndAlso System.IO.File.Exists(Cover_Large_tmp) = True Then
                WP.LEAD_Bild_Fixe_Groesse(Cover_Large_tmp, coverFilename, 120, 120, Brushes.Transparent, 15)
                coverOK = File.Exists(coverFilename)
            End If

            If coverOK = False AndAlso Cover_Medium_tmp <> "" AndAlso System.IO.File.Exists(Cover_Medium_tmp) = True Then
                WP.LEAD_Bild_Fixe_Groesse(Cover_Medium_tmp, coverFilename, 120, 120, Brushes.Transparent, 15)
                coverOK = File.Exists(coverFilename)
            End If

            If coverOK = False AndAlso Cover_Small_tmp <> "" AndAlso System.IO.File.Exists(Cover_Small_tmp) = True Then
                WP.LEAD_Bild_Fixe_Groesse(Cover_Small_tmp, coverFilename, 120, 120, Brushes.Transparent, 15)
                coverOK = File.Exists(coverFilename)
            End If

            If coverOK = True Then
                Dim pic As New PictureBox
                ' The image is cloned so the preview keeps its own copy after the temporary
                ' PictureBox is disposed.
                pic.Load(coverFilename)
                pic_AudioCDCover.Image = pic.Image.Clone
                pic.Dispose()

                pic_AudioCDCover.Tag = coverFilename
                btn_AudioCD_Bild.Enabled = False
                btn_AudioCD_BildEntfernen.Enabled = True
            End If

            ' The downloaded cover files are deleted whether they were used or not; only the
            ' scaled PNG is kept.
            If Cover_Large_tmp <> "" Then
                Try
                    File.Delete(Cover_Large_tmp)
                Catch ex As Exception
                End Try
            End If
            If Cover_Medium_tmp <> "" Then
                Try
                    File.Delete(Cover_Medium_tmp)
                Catch ex As Exception
                End Try
            End If
            If Cover_Small_tmp <> "" Then
                Try
                    File.Delete(Cover_Small_tmp)
                Catch ex As Exception
                End Try
            End If

            'Texte übernehmen

            txt_AudioCD_Album.Tag = CDDBID

            ' These values come from the lookup, but Album and Artist can still be replaced below
            ' by CD-Text entries.
            txt_AudioCD_Album.Text = Album
            txt_AudioCD_Artist.Text = Artist
            txt_AudioCD_Genre.Text = Genre
            txt_AudioCD_Notiz.Text = ""
            txt_AudioCD_Year.Text = Year


            'TrackTitles in das Grid eintragen
            With Grid_AudioCDTracks
                'Spaltendefinitionen bestimmen
                .BeginUpdate()
                With .Cols
                    .MinSize = 20
                    .MaxSize = 800
                    .Fixed = 1
                    .Count = 3
                End With
                With .Rows
                    .MinSize = 21
                    .MaxSize = 21
                    .Fixed = 1
                    ' Both arrays are indexed with t-1, so TrackDuration must have at least as
                    ' many entries as TrackTitle.
                    .Count = TrackTitle.Length + 1
                End With
                .Clear(ClearFlags.All)
                .SetData(0, 1, LangTxt(977), True)
                .SetData(0, 2, LangTxt(978), True)
                .Cols(0).TextAlign = TextAlignEnum.RightCenter
                .Cols(1).TextAlign = TextAlignEnum.LeftCenter
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                For t As Integer = 1 To .Rows.Count - 1
                    .SetData(t, 0, Format(t, "##0") & ".", True)
                    .SetData(t, 1, TrackTitle(t - 1), True)
                    .SetData(t, 2, TrackDuration(t - 1), True)
                Next
                ' CD-Text is read as "KEY=value" lines ending in vbNewLine. For example, with
                ' "TITLE0=Live Set" followed by a newline, ca points at the "T" and ce at the
                ' newline. Mid then yields "TITLE0=Live Set", which Split breaks into two parts,
                ' and k(1) is "Live Set". An entry with no newline after it, or with a value that
                ' itself contains "=", is skipped.
                If CDText <> "" Then
                    Dim ca As Integer = 0
                    Dim ce As Integer = 0
                    Dim k() As String
                    Dim PP As String
                    ' 1. track artist aus cdtext holen
                    ca = InStr(CDText, "TITLE0=")
                    If ca > 0 Then
                        ce = InStr(ca, CDText, vbNewLine)
                        If ce > 0 Then
                            k = Split(Mid(CDText, ca, ce - ca), "=")
                            If UBound(k) = 1 Then
                                PP = Trim(Replace(k(1), vbNewLine, ""))
                                If PP <> "" Then
                                    txt_AudioCD_Album.Text = PP
                                End If
                            End If
                        End If
                    End If
                    ' PERFORMER0 is treated as the disc artist and replaces the lookup artist only
                    ' when its value is not empty.
                    ca = InStr(CDText, "PERFORMER0=")
                    If ca > 0 Then
                        ce = InStr(ca, CDText, vbNewLine)
                        If ce > 0 Then
                            k = Split(Mid(CDText, ca, ce - ca), "=")
                            If UBound(k) = 1 Then
                                PP = Trim(Replace(k(1), vbNewLine, ""))
                                If PP <> "" Then
                                    txt_AudioCD_Artist.Text = PP
                                End If
                            End If
                        End If
                    End If

                    ' 2. track titles aus cdtext holen
                    Dim trackArtist As String
                    Dim Title As String
                    Dim trackTitel As String
                    ' For each track t, the keys "PERFORMERt=" and "TITLEt=" are searched, with t
                    ' written without leading zeros. Because the "=" is part of the key, track 1
                    ' does not match "TITLE11=".
                    For t As Integer = 1 To TrackTitle.Length
                        trackArtist = ""
                        Title = ""
                        'artist
                        ca = InStr(CDText, "PERFORMER" & Format(t, "###########0") & "=")
                        If ca > 0 Then
                            ce = InStr(ca, CDText, vbNewLine)
                            If ce > 0 Then
                                k = Split(Mid(CDText, ca, ce - ca), "=")
                                If UBound(k) = 1 Then
                                    PP = Trim(Replace(k(1), vbNewLine, ""))
                                    If PP <> "" Then
                                        trackArtist = PP
                                    End If
                                End If
                            End If
                        End If
                        'title
                        ca = InStr(CDText, "TITLE" & Format(t, "###########0") & "=")
                        If ca > 0 Then
                            ce = InStr(ca, CDText, vbNewLine)
                            If ce > 0 Then
                                k = Split(Mid(CDText, ca, ce - ca), "=")
                                If UBound(k) = 1 Then
                                    PP = Trim(Replace(k(1), vbNewLine, ""))
                                    If PP <> "" Then
                                        Title = PP
                                    End If
                                End If
                            End If
                        End If
                        trackTitel = ""
                        ' If both are found the cell shows "Artist / Title", otherwise whichever
                        ' one was found. If neither is found, the title from the lookup stays in
                        ' place.
                        If trackArtist <> "" And Title <> "" Then
                            trackTitel = trackArtist & " / " & Title
                        ElseIf Title <> "" Then
                            trackTitel = Title
                        ElseIf trackArtist <> "" Then
                            trackTitel = trackArtist
                        End If
                        If trackTitel <> "" Then
                            .SetData(t, 1, trackTitel, True)
                        End If
                    Next

                End If
                .AutoSizeCols()
                .EndUpdate()
            End With

        End If

        ' Reached on success and on failure, so the form is always unlocked after a lookup.
        ItemPanel1.Enabled = True
        Panel_OKAbbrechen.Enabled = True
        Me.ControlBox = True
        Panel_Refresh.Enabled = True
        TabControl1.SelectedTab = Tab_AudioCD

        ' The next lookup creates a new instance, so no events from this one are handled any more.
        GBF = Nothing

        Dim files() As String = Directory.GetFiles(CacheOrdner & "AudioCDs\", "*.jpg", SearchOption.TopDirectoryOnly)
        For i As Integer = 0 To UBound(files)
            Try
                File.Delete(files(i))
            Catch ex As Exception
            End Try
        Next
        ' OK becomes available after any finished lookup, even a failed one.
        btn_OK.Enabled = True
    End Sub

    Private Sub btn_AudioCD_ErneutInetLaden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AudioCD_ErneutInetLaden.Click
        ' Repeats the lookup for the drive currently stored in currLW.
        AudioCD_Infos(currLW)
    End Sub
    Private Sub btn_AudioCD_ResetInfos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AudioCD_ResetInfos.Click
        ' Discards the lookup data and rebuilds the preview from the .cda files.
        Clear_AudioCD_Preview()
    End Sub

    Private Sub btn_AudioCD_BildEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AudioCD_BildEntfernen.Click
        ' The Tag holds the path of the scaled PNG made under SessionTemp, and that file is
        ' deleted before the preview is reset.
        If pic_AudioCDCover.Tag <> "" Then
            Try
                File.Delete(pic_AudioCDCover.Tag)
            Catch ex As Exception
            End Try
        End If
        pic_AudioCDCover.Image = My.Resources.Blank_16
        pic_AudioCDCover.Tag = ""
        btn_AudioCD_BildEntfernen.Enabled = False
        btn_AudioCD_Bild.Enabled = True
    End Sub

    Private Sub btn_RefreshDriveList2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefreshDriveList2.Click
        ' Reuses the handler of the other refresh button, passing on the same sender and
        ' arguments.
        btn_RefreshDriveList_Click(sender, e)
    End Sub

    Private Sub btn_AudioCD_Bild_ausDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AudioCD_Bild_ausDatei.Click
        ' Only .jpg files can be picked, and the dialog opens in the folder used last time. After
        ' OK, that folder is saved back to the settings before the picture is applied.
        With Me.OpenFileDialog1
            .AddExtension = True
            .AutoUpgradeEnabled = False
            .CheckFileExists = True
            .DefaultExt = "jpg"
            .FileName = ""
            .Filter = LangTxt(979) & "|*.jpg"
            .Multiselect = False
            .Title = LangTxt(980)
            .InitialDirectory = CUsettings.Archivieren.AudioCDLastPicAddFolder

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                CUsettings.Archivieren.AudioCDLastPicAddFolder = GBFF.FolderNameFromFilename(.FileName)

                AudioCD_CoverBild_setzen(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scales the chosen file into a new GUID-named PNG under SessionTemp, in the same way as the
    ''' lookup covers. If the source file is missing or no PNG is produced, the preview and the
    ''' buttons are left unchanged.
    ''' </summary>
    Private Sub AudioCD_CoverBild_setzen(ByVal QuellDateiname As String)
        If File.Exists(QuellDateiname) Then
            Dim coverFilename As String = SessionTemp & Guid.NewGuid.ToString & ".png"
            WP.LEAD_Bild_Fixe_Groesse(QuellDateiname, coverFilename, 120, 120, Brushes.Transparent, 15)

            If File.Exists(coverFilename) Then
                Dim pic As New PictureBox
                pic.Load(coverFilename)
                pic_AudioCDCover.Image = pic.Image.Clone
                pic.Dispose()

                pic_AudioCDCover.Tag = coverFilename
                btn_AudioCD_Bild.Enabled = False
                btn_AudioCD_BildEntfernen.Enabled = True
            End If
        End If

    End Sub
End Class
