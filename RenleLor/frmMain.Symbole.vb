' Implements part of the main form: it changes the icon of the disc selected in the tree, saves
' the panel layout, writes audio CD edits to the databases and sizes the search options panel. A
' new icon can be a built-in 16/32 pixel resource pair, a restored original from the disc's cache
' folder, or any picture the user picks, which CreateCustomIcons scales to both sizes first.
' ChangeDriveIcon stores the pair in the cache folder and in the disc's archive, then shows it in
' the tree, the preview and the menu button. SessionTemp is a scratch folder with fixed file
' names, so these steps must run one after another. Database writes happen only once LoadComplete
' is True.
Imports System.IO
Imports System.Data.OleDb

Imports DevComponents.DotNetBar

Imports System.Management


Imports Xceed.Zip
Imports Xceed.FileSystem


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm



#Region "Button-Events für die Tree-Icons"

    ''' <summary>
    ''' Uses the selected tree node's Name as the disc key. It builds the cache path
    ''' CacheOrdner\Media\&lt;key&gt;\ and the archive GlobalSettings.Ordner_Datenbank &amp; key
    ''' &amp; ".DSC3extended2". With no selection it only clears the scratch files and restores the
    ''' cursor. Callers pass fresh images, so they may dispose their own sources after the call
    ''' returns.
    ''' </summary>
    Private Sub ChangeDriveIcon(ByVal smallImg As Image, ByVal largeImg As Image)

        Me.Cursor = Cursors.WaitCursor
        ' Processes pending messages so the wait cursor is painted before the file work blocks the
        ' UI thread.
        My.Application.DoEvents()


        ' Removes scratch files left by an earlier run, so the archive never gets stale images. A
        ' file that is missing or locked is ignored.
        Try
            File.Delete(SessionTemp & "Driveicon_16.png")
        Catch ex As Exception

        End Try
        Try
            File.Delete(SessionTemp & "Driveicon_32.png")
        Catch ex As Exception

        End Try


        Dim node_key As String = ""
        ' SelectedNodes.Item(0) throws when nothing is selected; the empty key then skips all work
        ' below.
        Try
            node_key = Tree_Datentraeger.SelectedNodes.Item(0).Name
        Catch ex As Exception

        End Try
        If node_key <> "" Then

            ' The PNG copies in SessionTemp serve three later steps: the cache copy, the archive
            ' and the reload for display.
            smallImg.Save(SessionTemp & "Driveicon_16.png", Imaging.ImageFormat.Png)
            largeImg.Save(SessionTemp & "Driveicon_32.png", Imaging.ImageFormat.Png)


            Try
                ' Overwrites any earlier icon in the disc's media folder. A missing folder or a
                ' copy error is swallowed, and the archive update still runs.
                File.Copy(SessionTemp & "Driveicon_16.png", CacheOrdner & "Media\" & node_key & "\Driveicon_16.png", True)
            Catch ex As Exception

            End Try
            Try
                File.Copy(SessionTemp & "Driveicon_32.png", CacheOrdner & "Media\" & node_key & "\Driveicon_32.png", True)
            Catch ex As Exception

            End Try

            Dim tList As New ArrayList
            tList.Add(SessionTemp & "Driveicon_32.png")
            tList.Add(SessionTemp & "Driveicon_16.png")
            ' Adds both PNG files to the disc's archive, using the fixed password argument the
            ' archive helper expects.
            GBFF.ZIPP_Mehrere_DateienHinzufuegen(GlobalSettings.Ordner_Datenbank & node_key & ".DSC3extended2", tList, "<ARCHIVE_PASSWORD>")

            ' The icons shown on screen are decoded from the PNG files just written, so the tree
            ' and preview show exactly what was stored. Each target gets its own Clone, so
            ' disposing the PictureBoxes below leaves the displayed images intact.
            Dim bmp_small As New PictureBox()
            bmp_small.Load(SessionTemp & "Driveicon_16.png")

            Tree_Datentraeger.SelectedNodes.Item(0).Image = bmp_small.Image.Clone

            Dim bmp_large As New PictureBox()
            bmp_large.Load(SessionTemp & "Driveicon_32.png")

            Image_Datentraeger.Image = bmp_large.Image.Clone
            btn_DriveIcon.Image = bmp_large.Image.Clone

            bmp_small.Dispose()
            bmp_large.Dispose()

        End If

        ' Scratch files are deleted on both paths, so the next call starts from an empty state.
        Try
            File.Delete(SessionTemp & "Driveicon_16.png")
        Catch ex As Exception

        End Try
        Try
            File.Delete(SessionTemp & "Driveicon_32.png")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each handler from btn_DriveIcon00 to btn_DriveIcon32 passes a fixed pair of 16 and 32 pixel
    ''' resource images straight to ChangeDriveIcon.
    ''' </summary>
    Private Sub btn_DriveIcon00_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon00.Click
        ChangeDriveIcon(My.Resources.DR_CDRom_16, My.Resources.DR_CDRom_32)
    End Sub
    Private Sub btn_DriveIcon01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon01.Click
        ChangeDriveIcon(My.Resources.DR_AudioCD_16, My.Resources.DR_AudioCD_32)
    End Sub
    Private Sub btn_DriveIcon02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon02.Click
        ChangeDriveIcon(My.Resources.DR_Fixed_16, My.Resources.DR_Fixed_32)
    End Sub
    Private Sub btn_DriveIcon03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon03.Click
        ChangeDriveIcon(My.Resources.DR_Fixed_C_16, My.Resources.DR_Fixed_C_32)
    End Sub
    Private Sub btn_DriveIcon04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon04.Click
        ChangeDriveIcon(My.Resources.DR_Network_16, My.Resources.DR_Network_32)
    End Sub
    Private Sub btn_DriveIcon05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon05.Click
        ChangeDriveIcon(My.Resources.DR_Removeable_16, My.Resources.DR_Removeable_32)
    End Sub
    Private Sub btn_DriveIcon06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon06.Click
        ChangeDriveIcon(My.Resources.DR_Other_16, My.Resources.DR_Other_32)
    End Sub
    Private Sub btn_DriveIcon07_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon07.Click
        ChangeDriveIcon(My.Resources.Drive07_16, My.Resources.Drive07_32)
    End Sub
    Private Sub btn_DriveIcon08_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon08.Click
        ChangeDriveIcon(My.Resources.Drive08_16, My.Resources.Drive08_32)
    End Sub
    Private Sub btn_DriveIcon09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon09.Click
        ChangeDriveIcon(My.Resources.Drive09_16, My.Resources.Drive09_32)
    End Sub
    Private Sub btn_DriveIcon10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon10.Click
        ChangeDriveIcon(My.Resources.Drive10_16, My.Resources.Drive10_32)
    End Sub
    Private Sub btn_DriveIcon11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon11.Click
        ChangeDriveIcon(My.Resources.Drive11_16, My.Resources.Drive11_32)
    End Sub
    Private Sub btn_DriveIcon12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon12.Click
        ChangeDriveIcon(My.Resources.Drive12_16, My.Resources.Drive12_32)
    End Sub
    Private Sub btn_DriveIcon13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon13.Click
        ChangeDriveIcon(My.Resources.Drive13_16, My.Resources.Drive13_32)
    End Sub
    Private Sub btn_DriveIcon14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon14.Click
        ChangeDriveIcon(My.Resources.Drive14_16, My.Resources.Drive14_32)
    End Sub
    Private Sub btn_DriveIcon15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon15.Click
        ChangeDriveIcon(My.Resources.Drive15_16, My.Resources.Drive15_32)
    End Sub
    Private Sub btn_DriveIcon16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon16.Click
        ChangeDriveIcon(My.Resources.Drive16_16, My.Resources.Drive16_32)
    End Sub
    Private Sub btn_DriveIcon17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon17.Click
        ChangeDriveIcon(My.Resources.Drive17_16, My.Resources.Drive17_32)
    End Sub
    Private Sub btn_DriveIcon18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon18.Click
        ChangeDriveIcon(My.Resources.Drive18_16, My.Resources.Drive18_32)
    End Sub
    Private Sub btn_DriveIcon19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon19.Click
        ChangeDriveIcon(My.Resources.Drive19_16, My.Resources.Drive19_32)
    End Sub
    Private Sub btn_DriveIcon20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon20.Click
        ChangeDriveIcon(My.Resources.Drive20_16, My.Resources.Drive20_32)
    End Sub
    Private Sub btn_DriveIcon21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon21.Click
        ChangeDriveIcon(My.Resources.Drive21_16, My.Resources.Drive21_32)
    End Sub
    Private Sub btn_DriveIcon22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon22.Click
        ChangeDriveIcon(My.Resources.Drive22_16, My.Resources.Drive22_32)
    End Sub
    Private Sub btn_DriveIcon23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon23.Click
        ChangeDriveIcon(My.Resources.Drive23_16, My.Resources.Drive23_32)
    End Sub
    Private Sub btn_DriveIcon24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon24.Click
        ChangeDriveIcon(My.Resources.Drive24_16, My.Resources.Drive24_32)
    End Sub
    Private Sub btn_DriveIcon25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon25.Click
        ChangeDriveIcon(My.Resources.Drive25_16, My.Resources.Drive25_32)
    End Sub
    Private Sub btn_DriveIcon26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon26.Click
        ChangeDriveIcon(My.Resources.Drive26_16, My.Resources.Drive26_32)
    End Sub
    Private Sub btn_DriveIcon27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon27.Click
        ChangeDriveIcon(My.Resources.Drive27_16, My.Resources.Drive27_32)
    End Sub
    Private Sub btn_DriveIcon28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon28.Click
        ChangeDriveIcon(My.Resources.Drive28_16, My.Resources.Drive28_32)
    End Sub
    Private Sub btn_DriveIcon29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon29.Click
        ChangeDriveIcon(My.Resources.Drive29_16, My.Resources.Drive29_32)
    End Sub
    Private Sub btn_DriveIcon30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon30.Click
        ChangeDriveIcon(My.Resources.Drive30_16, My.Resources.Drive30_32)
    End Sub
    Private Sub btn_DriveIcon31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon31.Click
        ChangeDriveIcon(My.Resources.Drive31_16, My.Resources.Drive31_32)
    End Sub
    Private Sub btn_DriveIcon32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon32.Click
        ChangeDriveIcon(My.Resources.Drive32_16, My.Resources.Drive32_32)
    End Sub

    ''' <summary>
    ''' Restores the disc's original icon from the DriveiconOrig_16/32 files in its cache folder.
    ''' ChangeDriveIcon writes only the Driveicon_ files, so the originals stay untouched and can be
    ''' restored again. If either original is missing, nothing happens.
    ''' </summary>
    Private Sub btn_DriveIcon_Aktuelles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon_Aktuelles.Click

        Dim node_key As String = ""
        Try
            node_key = Tree_Datentraeger.SelectedNodes.Item(0).Name
        Catch ex As Exception

        End Try
        If node_key <> "" Then

            If File.Exists(CacheOrdner & "Media\" & node_key & "\DriveiconOrig_32.png") And _
                File.Exists(CacheOrdner & "Media\" & node_key & "\DriveiconOrig_16.png") Then


                Dim bmp_small As New PictureBox()
                bmp_small.Load(CacheOrdner & "Media\" & node_key & "\DriveiconOrig_16.png")
                Dim bmp_large As New PictureBox()
                bmp_large.Load(CacheOrdner & "Media\" & node_key & "\DriveiconOrig_32.png")

                ' Clones are passed because both PictureBoxes are disposed right after the call.
                ChangeDriveIcon(bmp_small.Image.Clone, bmp_large.Image.Clone)

                bmp_small.Dispose()
                bmp_large.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a JPG, PNG or BMP file. CreateCustomIcons turns it into
    ''' CustomIcon_16/32.png in SessionTemp, and then the pair is applied like any built-in icon.
    ''' </summary>
    Private Sub btn_DriveIcon33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DriveIcon33.Click

        With OpenFileDialog2
            .CheckFileExists = True
            .FileName = ""
            .Filter = "*.jpg, *.png und *.bmp|*.jpg;*.png;*.bmp"
            .Multiselect = False
            ' The dialog title comes from the language table entry 847.
            .Title = LangTxt(847)

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso _
                IO.File.Exists(.FileName) Then
                CreateCustomIcons(.FileName)
            End If

        End With

        ' Runs whether or not the dialog was confirmed. CreateCustomIcons clears old outputs
        ' before loading, and this block deletes them after use, so after a cancel or an
        ' unreadable file there is nothing to apply.
        If File.Exists(SessionTemp & "CustomIcon_16.png") And _
            File.Exists(SessionTemp & "CustomIcon_32.png") Then


            Dim bmp_small As New PictureBox()
            bmp_small.Load(SessionTemp & "CustomIcon_16.png")
            Dim bmp_large As New PictureBox()
            bmp_large.Load(SessionTemp & "CustomIcon_32.png")

            ChangeDriveIcon(bmp_small.Image.Clone, bmp_large.Image.Clone)

            bmp_small.Dispose()
            bmp_large.Dispose()

            ' Removes the custom PNGs so a later cancelled dialog cannot reapply them.
            Try
                File.Delete(SessionTemp & "CustomIcon_32.png")
            Catch ex As Exception

            End Try

            Try
                File.Delete(SessionTemp & "CustomIcon_16.png")
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes two square PNG thumbnails of Source, 32x32 and 16x16, to SessionTemp. The longer side
    ''' is scaled to the target size, and the image is centred on the other axis. If Source cannot
    ''' be loaded, no file is written, and the caller then finds neither file.
    ''' </summary>
    Private Sub CreateCustomIcons(ByVal Source As String)

        ' Deletes the previous outputs first, so a failed load cannot leave old icons for the
        ' caller to pick up.
        Try
            File.Delete(SessionTemp & "CustomIcon_32.png")
        Catch ex As Exception

        End Try
        Try
            File.Delete(SessionTemp & "CustomIcon_16.png")
        Catch ex As Exception

        End Try


        Dim tmpThumb As New PictureBox

        Dim file_ok As Boolean = False
        Try
            tmpThumb.Load(Source)
            file_ok = True
        Catch ex As Exception
            file_ok = False

        End Try

        If file_ok Then
            ' For the raster formats offered by the dialog, PhysicalDimension is the pixel size of
            ' the image.
            Dim maximal_horizontal As Integer = Math.Round(tmpThumb.Image.PhysicalDimension.Width)
            Dim maximal_vertikal As Integer = Math.Round(tmpThumb.Image.PhysicalDimension.Height)


            Dim image_horizontal As Integer
            Dim image_vertikal As Integer

            Dim skaliert_horizontal As Integer
            Dim skaliert_vertikal As Integer

            Dim image_offset_h As Integer
            Dim image_offset_v As Integer

            Dim Faktor_horizontal As Single
            Dim Faktor_vertikal As Single
            Dim Faktor As Single

            '1. 32 x 32

            Faktor_horizontal = 32 / maximal_horizontal
            Faktor_vertikal = 32 / maximal_vertikal
            Faktor = 1
            ' The longer side decides the factor; a square image uses the horizontal one. Example:
            ' 200x100 gives Faktor = 32/200 = 0.16, a drawn size of 32x16 and offsets 0 and
            ' (32-16)/2 = 8, so there are 8 empty rows above and below. Smaller images are scaled
            ' up: 10x10 gives Faktor 3.2 and a full 32x32.
            If maximal_horizontal >= maximal_vertikal Then
                Faktor = Faktor_horizontal
            Else
                Faktor = Faktor_vertikal
            End If

            ' Assigning the Single products to Integer rounds to the nearest whole number, with
            ' halves going to the even one. Example: 300x100 at 32 gives 10.67 and so 11 rows, and
            ' the offset (32-11)/2 = 10.5 becomes 10.
            image_horizontal = Faktor * maximal_horizontal
            image_vertikal = Faktor * maximal_vertikal

            image_offset_h = (32 - image_horizontal) / 2
            image_offset_v = (32 - image_vertikal) / 2


            skaliert_horizontal = image_horizontal
            skaliert_vertikal = image_vertikal

            ' A new Bitmap starts fully transparent, so the area outside the drawn image stays
            ' transparent in the saved PNG.
            Dim hresBildBase As System.Drawing.Bitmap = New System.Drawing.Bitmap(32, 32)
            Dim gBase As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(hresBildBase)
            gBase.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            gBase.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality

            Try
                ' If drawing fails, the empty transparent bitmap is still saved, so the caller
                ' receives a blank icon rather than none.
                gBase.DrawImage(tmpThumb.Image, image_offset_h, image_offset_v, skaliert_horizontal, skaliert_vertikal)
            Catch ex As Exception

            End Try

            hresBildBase.Save(SessionTemp & "CustomIcon_32.png", Drawing.Imaging.ImageFormat.Png)

            gBase.Dispose()
            hresBildBase.Dispose()


            '2. 16 x 16


            Faktor_horizontal = 16 / maximal_horizontal
            ' Repeats the same fit-and-centre calculation for 16 pixels, reusing the variables.
            ' Example: 200x100 gives Faktor 0.08, a size of 16x8 and a vertical offset of 4.
            Faktor_vertikal = 16 / maximal_vertikal
            Faktor = 1
            If maximal_horizontal >= maximal_vertikal Then
                Faktor = Faktor_horizontal
            Else
                Faktor = Faktor_vertikal
            End If

            image_horizontal = Faktor * maximal_horizontal
            image_vertikal = Faktor * maximal_vertikal

            image_offset_h = (16 - image_horizontal) / 2
            image_offset_v = (16 - image_vertikal) / 2


            skaliert_horizontal = image_horizontal
            skaliert_vertikal = image_vertikal

            Dim hresBildBase16 As System.Drawing.Bitmap = New System.Drawing.Bitmap(16, 16)
            Dim gBase16 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(hresBildBase16)
            gBase16.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            gBase16.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality

            Try
                gBase16.DrawImage(tmpThumb.Image, image_offset_h, image_offset_v, skaliert_horizontal, skaliert_vertikal)
            Catch ex As Exception

            End Try

            hresBildBase16.Save(SessionTemp & "CustomIcon_16.png", Drawing.Imaging.ImageFormat.Png)

            gBase16.Dispose()
            hresBildBase16.Dispose()
        End If

        ' Disposed on both paths, because the PictureBox is created even when loading fails.
        tmpThumb.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the icon button's popup menu in screen coordinates, 4 pixels right of and 40 pixels
    ''' below the position derived from RibbonBar2.
    ''' </summary>
    Private Sub mnu_DriveIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_DriveIcon.Click
        Dim X As Integer = Me.PointToScreen(RibbonBar2.Location).X + 4
        Dim y As Integer = RibbonBar2.PointToScreen(RibbonBar2.Location).Y + 40
        btn_DriveIcon.Popup(X, y)
    End Sub

#End Region


#Region "Speichern der Anzeigeaufteilung"

    ''' <summary>
    ''' Saves the panel split whenever Panel2 is resized. The LoadComplete check keeps resizes
    ''' during startup from overwriting the saved layout.
    ''' </summary>
    Private Sub Panel2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.SizeChanged
        If LoadComplete = True Then
            AnzeigeAufteilungSpeichern()
        End If
    End Sub

#End Region

#Region "TextChanged-Routinen für die AudioCD-Daten"

    ''' <summary>
    ''' The album panel caption follows the text box at all times, even during loading. The tree
    ''' node and the database change only once loading is complete, the form is not shutting down
    ''' and AllowChanges is True. This way, filling the boxes in code with AllowChanges False writes
    ''' nothing back.
    ''' </summary>
    Private Sub txt_AudioCD_Album_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Album.TextChanged
        Panel_AudioAlbum.Text = txt_AudioCD_Album.Text
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            Dim nod As DevComponents.AdvTree.Node = Nothing
            Try
                ' Panel_Datentraegerbezeichnung.Tag holds the DiskID of the shown disc; it is both
                ' the tree node name looked up here and the key in every WHERE clause below.
                nod = Tree_Datentraeger.FindNodeByName(Panel_Datentraegerbezeichnung.Tag)
            Catch ex As Exception

            End Try
            If nod IsNot Nothing Then
                nod.Text = txt_AudioCD_Album.Text
            End If
            ' The album text is stored both as the disc name and as the album field, so the tree
            ' label, DiskBezeichnung and ACAlbum stay the same. Each keystroke sends one UPDATE;
            ' there is no separate save step.
            GBDB.Execute("UPDATE DiskList SET DiskBezeichnung='" + Remove_Sonderzeichen(txt_AudioCD_Album.Text, True, 250, False) + "', ACAlbum='" + Remove_Sonderzeichen(txt_AudioCD_Album.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub

    Private Sub txt_AudioCD_Nummer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Nummer.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            GBDB.Execute("UPDATE DiskList SET DNo1='" + Remove_Sonderzeichen(txt_AudioCD_Nummer.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub
    Private Sub txt_AudioCD_Aufbewort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Aufbewort.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            GBDB.Execute("UPDATE DiskList SET Aufbewahrung='" + Remove_Sonderzeichen(txt_AudioCD_Aufbewort.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub
    Private Sub txt_AudioCD_Notiz_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Notiz.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            ' The note field passes 30000 instead of 250 as the third argument to
            ' Remove_Sonderzeichen.
            GBDB.Execute("UPDATE DiskList SET DiskNotiz='" + Remove_Sonderzeichen(txt_AudioCD_Notiz.Text, True, 30000, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub
    Private Sub txt_AudioCD_Interpret_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Interpret.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            GBDB.Execute("UPDATE DiskList SET ACArtist='" + Remove_Sonderzeichen(txt_AudioCD_Interpret.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub
    Private Sub txt_AudioCD_Genre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Genre.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            GBDB.Execute("UPDATE DiskList SET ACGenre='" + Remove_Sonderzeichen(txt_AudioCD_Genre.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub
    Private Sub txt_AudioCD_Jahr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AudioCD_Jahr.TextChanged
        If LoadComplete = True And isShuttingDown = False AndAlso AllowChanges Then
            GBDB.Execute("UPDATE DiskList SET ACYear='" + Remove_Sonderzeichen(txt_AudioCD_Jahr.Text, True, 250, False) + "' WHERE DiskID='" + Panel_Datentraegerbezeichnung.Tag + "'")
        End If
    End Sub

    ''' <summary>
    ''' Writes an edited track cell into the disc's own database file. Row 0 and column 0 are
    ''' skipped, and the edit is applied only when exactly one tree node is selected. If the
    ''' database file does not exist, the edit stays only in the grid.
    ''' </summary>
    Private Sub Grid_AudioTracks_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grid_AudioTracks.AfterEdit
        Dim a As Integer = e.Row
        If a > 0 And e.Col > 0 And Tree_Datentraeger.SelectedNodes.Count = 1 Then

            Dim newValue As String = Remove_Sonderzeichen(Grid_AudioTracks.GetData(a, e.Col), True, 250, False)

            Dim tSQL As String = "UPDATE DiskFiles SET "
            ' Grid column 1 maps to the field ACTitle and column 2 to ACDuration.
            If e.Col = 1 Then
                tSQL &= "ACTitle"
            ElseIf e.Col = 2 Then
                tSQL &= "ACDuration"
            End If
            ' The grid row number is used as the track number, so row 1 updates ACTrackNo 1. The
            ' WHERE clause filters only on the track number; choosing the disc's own database file
            ' is what limits the update to this disc.
            tSQL &= "='" & newValue & "' WHERE ACTrackNo=" & Format(a, "")

            Dim prefixSelectedNode As String = Tree_Datentraeger.SelectedNodes(0).Name
            If Strings.Right(prefixSelectedNode, 1) <> "\" Then
                prefixSelectedNode &= "\"
            End If
            ' The file prefix is the node name up to and including the first "}". Example:
            ' "{A1}\Sub" gives "{A1}" and thus Ordner_Datenbank & "{A1}.dscdb". A name without "}"
            ' gives position 0 and an empty prefix.
            Dim position As Integer = InStr(prefixSelectedNode, "}")
            Dim pfx As String = Strings.Left(prefixSelectedNode, position)

            Dim dbfile As String = GlobalSettings.Ordner_Datenbank & pfx & ".dscdb"
            If File.Exists(dbfile) Then
                ' The connection string template Files_oConnConStr gets the file path in place of
                ' %DB%. The Using blocks close and dispose the connection and command even if the
                ' command throws.
                Using oConn As New OleDbConnection(Replace(Files_oConnConStr, "%DB%", dbfile))
                    Using oCmd As New OleDbCommand()
                        oCmd.Connection = oConn

                        oConn.Open()

                        oCmd.CommandText = tSQL
                        oCmd.ExecuteNonQuery()

                        oConn.Close()

                        oConn.Dispose()
                    End Using
                End Using
            End If
        End If
    End Sub

#End Region

#Region "Steuerung für die Suchoptionen-Fläche"

    ''' <summary>
    ''' Shows or hides the column choice panel. The height comes from chk_Suchen_Alles, not from
    ''' this box: 316 when it is unchecked and 116 when it is checked.
    ''' </summary>
    Private Sub chk_Suchen_NurSpalten_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Suchen_NurSpalten.CheckedChanged
        If LoadComplete = True Then
            Panel_SuchenSpalten.Visible = chk_Suchen_NurSpalten.Checked
            If chk_Suchen_Alles.Checked = False Then
                ExpandablePanel_Suchoptionen.Height = 316
            Else
                ExpandablePanel_Suchoptionen.Height = 116
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same height rule as above, but only when the panel expands; the collapsed height
    ''' is left to the panel itself.
    ''' </summary>
    Private Sub ExpandablePanel_Suchoptionen_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_Suchoptionen.ExpandedChanged
        If LoadComplete = True Then
            If ExpandablePanel_Suchoptionen.Expanded = True Then
                If chk_Suchen_Alles.Checked = False Then
                    ExpandablePanel_Suchoptionen.Height = 316
                Else
                    ExpandablePanel_Suchoptionen.Height = 116
                End If
            End If
        End If
    End Sub

#End Region

End Class
