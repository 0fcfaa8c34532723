' Imports a catalog from an older format into the current library, taking either a catalog folder
' (Index.dat, Category.dat and *.EVLATRO disk archives) or a zipped .Backup file with the same
' content. The chosen source is copied or unpacked into a fresh temp folder, and categories are
' matched against the library or queued as new. Each Index.dat line then becomes a disk with a new
' DiskID: its archive is unpacked, its text files fill a Grid_DiskList row, and it gets a database
' built from a template plus three encrypted extension archives. The C1 grids act as in-memory
' tables between these steps. Text goes into SQL literals only after Remove_Sonderzeichen has
' turned special characters into "<#n>" tokens. Queued library INSERTs run at the end, and then an
' external helper is started on the temp folder.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports C1.Win.C1FlexGrid

Public Class frm_Import_DSC2
    ''' <summary>
    ''' False until tmr_Load has finished. Both CheckedChanged handlers test it, so a checkbox that
    ''' changes state while the form is being set up does not open a picker dialog.
    ''' </summary>
    Dim LoadComplete As Boolean
    ''' <summary>
    ''' Icon extractor created in Load and disposed in FormClosing. btn_OK_Click uses it to turn a
    ''' disk's DriveIcon.ico into 16 and 32 pixel PNG files.
    ''' </summary>
    Dim GBexi As cls_getIcons

    Private Sub frm_Import_DSC2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load runs before FormClosing for a shown form, so GBexi has been created by the time it
        ' is disposed here.
        GBexi.Dispose()
    End Sub

    Private Sub frm_Import_DSC2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToParent()
        ' A font height outside 14..16 (for example 13 or 17) triggers the helper that adjusts
        ' font sizes across the form. Values inside that range leave the designer fonts unchanged.
        If FontHeight < 14 Or FontHeight > 16 Then
            GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        End If

        setLangTexte()

        GBexi = New cls_getIcons

        ' The remaining setup is deferred to tmr_Load so the form can appear first. The timer
        ' turns itself off on its first tick, so that work runs only once.
        tmr_Load.Enabled = True
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Schliessen.Click
        Me.Close()
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Switching the timer off first keeps this handler from running again while the registry
        ' read and control setup are still in progress.
        tmr_Load.Enabled = False

        'Backupordner aus Registry lesen:
        Dim Backupordner As String = GB_Helper.GBReg.ReadString(GB_Helper.HKey.HKLM, "Software\DordaVia\EvlaTro", "ArchivPfad0", "")
        ' ReadString returns the given default "" when the value is missing. In that case the
        ' folder box stays empty and OK stays disabled until the user picks a source.
        If Backupordner <> "" Then
            'Verzeichnisvoreinstellung Backupordner prüfen/korrigieren
            If Microsoft.VisualBasic.Right(Backupordner, 1) <> "\" Then Backupordner &= "\"
            ' The stored path is only preset, and OK only enabled, when that folder really holds
            ' both index files.
            If GueltigerDSC2Pfad(Backupordner) Then
                txt_DSC2Ordner.Text = Backupordner
                btn_OK.Enabled = True
            End If
        End If

        Try
            With TextControl1
                ' Places the TextControl at 1280,1024 with a 1280x1024 size. btn_OK_Click later
                ' uses it only to load .doc previews and save them as .docx. Any exception here is
                ' ignored.
                .Bounds = New Rectangle(1280, 1024, 1280, 1024)
            End With
        Catch ex As Exception
        End Try

        ' Set last, after the preset, so the checkbox handlers open picker dialogs only from this
        ' point on.
        LoadComplete = True
    End Sub

    Private Sub chk_DBImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DBImport.CheckedChanged
        ' The two checkboxes work as a pair: checking one enables its own label and text box and
        ' disables the other pair's. Only the Checked = True case does anything. The Refresh calls
        ' repaint all four controls at once.
        If chk_DBImport.Checked Then
            LabelX2.Enabled = True
            txt_DSC2Ordner.Enabled = True
            LabelX3.Enabled = False
            txt_DSC2Backup.Enabled = False
            LabelX2.Refresh()
            LabelX3.Refresh()
            txt_DSC2Backup.Refresh()
            txt_DSC2Ordner.Refresh()

            ' Opens the folder picker straight away when the user switches to this source after
            ' load and the box is still empty. Passing Nothing for sender and e is fine because
            ' the handler uses neither.
            If LoadComplete And txt_DSC2Ordner.Text = "" Then txt_DSC2Ordner_ButtonCustomClick(Nothing, Nothing)
        End If
    End Sub
    Private Sub chk_BackupImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_BackupImport.CheckedChanged
        If chk_BackupImport.Checked Then
            LabelX2.Enabled = False
            txt_DSC2Ordner.Enabled = False
            LabelX3.Enabled = True
            txt_DSC2Backup.Enabled = True
            LabelX2.Refresh()
            LabelX3.Refresh()
            txt_DSC2Backup.Refresh()
            txt_DSC2Ordner.Refresh()

            ' Same behaviour for the backup source: with an empty box the file picker opens as
            ' soon as the user switches to it.
            If LoadComplete And txt_DSC2Backup.Text = "" Then txt_DSC2Backup_ButtonCustomClick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Resolves both paths with Path.GetFullPath, which applies "." and ".." segments, then tests
    ''' whether Ziel starts with Ordner plus one separator, ignoring case. Example: Ordner
    ''' "C:\T\imp_x\" and Ziel "C:\T\imp_x\..\y.dat" resolve to "C:\T\y.dat", so the test fails. The
    ''' added separator stops "C:\T\imp_x2\a" from counting as inside "C:\T\imp_x".
    ''' </summary>
    Private Function PfadInOrdner(ByVal Ordner As String, ByVal Ziel As String) As Boolean
        Try
            Dim Basis As String = Path.GetFullPath(Ordner)
            If Not Basis.EndsWith(Path.DirectorySeparatorChar.ToString) Then Basis &= Path.DirectorySeparatorChar
            Return Path.GetFullPath(Ziel).StartsWith(Basis, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Paths that GetFullPath rejects, such as ones with invalid characters, count as
            ' outside, so callers skip them.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pfad must already end in a backslash. The result is True only when the folder exists and
    ''' holds both Index.dat and Category.dat. The disk archives are checked later, in btn_OK_Click,
    ''' after the files have been copied.
    ''' </summary>
    Private Function GueltigerDSC2Pfad(ByVal Pfad As String) As Boolean
        GueltigerDSC2Pfad = False
        If Directory.Exists(Pfad) Then
            GueltigerDSC2Pfad = File.Exists(Pfad & "Index.dat") And File.Exists(Pfad & "Category.dat")
        End If
    End Function
    ''' <summary>
    ''' Test-extracts the two index entries into a new GUID-named folder under SessionTemp, checks
    ''' them and deletes the folder again. Each extraction error is swallowed, so a missing entry
    ''' simply leads to False. The check expects the extracted files under their "%DATA%"-prefixed
    ''' entry names; btn_OK_Click strips that prefix when it extracts for real.
    ''' </summary>
    Public Function BackupFileIstOK(ByVal Filename As String) As Boolean
        BackupFileIstOK = False

        Dim Pfad As String = GB_Helper.SessionTemp
        Dim NeuerOrdner As Guid = Guid.NewGuid
        ' A new GUID per call keeps repeated checks, for example from the picker and then from the
        ' OK click, out of each other's folders.
        Dim TempOrdner As String = Pfad & NeuerOrdner.ToString & "\"
        GB_Helper.GBFF.MakeDir(TempOrdner)

        Dim typo As Xceed.Zip.ZipArchive

        '1.) Index.dat
        '2.) Category.dat
        'einzeln aus Zip-Datei extrahieren

        Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"

        typo = New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Filename))
        With typo
            Try
                ' Inside the backup, the index files are stored under names starting with
                ' "%DATA%". The True argument overwrites an existing file of the same name.
                .GetFile("%DATA%Index.dat").CopyTo(New Xceed.FileSystem.DiskFolder(TempOrdner), True)
            Catch ex As Exception

            End Try
            Try
                .GetFile("%DATA%Category.dat").CopyTo(New Xceed.FileSystem.DiskFolder(TempOrdner), True)
            Catch ex As Exception

            End Try
        End With

        typo = Nothing

        'Prüfen, ob entpackte Dateien vorhanden sind:
        BackupFileIstOK = File.Exists(TempOrdner & "%DATA%Index.dat") And File.Exists(TempOrdner & "%DATA%Category.dat")

        'TempOrdner löschen:
        Try
            ' Removes the test folder and everything in it. A failure is ignored, so only the
            ' existence check above decides the result.
            Directory.Delete(TempOrdner, True)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Lets the user choose a catalog folder. A choice is accepted, and OK enabled, only if
    ''' GueltigerDSC2Pfad accepts it; otherwise a message appears and the box and OK keep their
    ''' previous state.
    ''' </summary>
    Private Sub txt_DSC2Ordner_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_DSC2Ordner.ButtonCustomClick
        Dim rPath As String

        With FolderBrowserDialog1
            .Description = GB_Helper.LangTxt(1229)
            .RootFolder = System.Environment.SpecialFolder.Desktop
            ' Starting from the current text reopens the dialog at the folder chosen last time.
            .SelectedPath = txt_DSC2Ordner.Text

            ' Creating a new folder makes no sense here, because only a folder that already holds
            ' index files is accepted.
            .ShowNewFolderButton = False

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                rPath = .SelectedPath
                ' Added for the same reason as on load: GueltigerDSC2Pfad concatenates file names
                ' directly onto the path.
                If Microsoft.VisualBasic.Right(rPath, 1) <> "\" Then rPath &= "\"

                If GueltigerDSC2Pfad(rPath) Then
                    txt_DSC2Ordner.Text = rPath
                    btn_OK.Enabled = True
                Else
                    GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1230), GB_Helper.LangTxt(1231), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Lets the user choose a .Backup file. The file name and initial folder come from the current
    ''' text so the dialog reopens at the last choice. A file is accepted only after BackupFileIstOK
    ''' has test-extracted it.
    ''' </summary>
    Private Sub txt_DSC2Backup_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_DSC2Backup.ButtonCustomClick
        With OpenFileDialog1
            .AddExtension = True
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "Backup"
            .FileName = GB_Helper.GBFF.FilenameOnly(txt_DSC2Backup.Text, False)
            .Filter = GB_Helper.LangTxt(1232) & "|*.Backup"
            .InitialDirectory = GB_Helper.GBFF.FolderNameFromFilename(txt_DSC2Backup.Text)
            .Multiselect = False
            .Title = GB_Helper.LangTxt(1233)

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If BackupFileIstOK(.FileName) Then
                    txt_DSC2Backup.Text = .FileName
                    btn_OK.Enabled = True
                Else
                    GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1234), GB_Helper.LangTxt(1235), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds a Jet/Access SQL date literal "#M/D/YYYY hh:mm:ss AM#" from the date's parts, so the
    ''' result does not depend on the current culture. Month and day have no leading zero, the year
    ''' has four digits and the time uses a 12-hour clock. Dates not after the sentinel get the
    ''' sentinel literal; the INSERT code also uses it for empty date cells.
    ''' </summary>
    Private Function Datum_zu_AccessString(ByVal Datum As Date) As String
        Datum_zu_AccessString = "#1/1/1001#"

        If Datum > #1/1/1001# Then
            Datum_zu_AccessString = "#" & Format(Datum.Month, "#0") & "/"
            Datum_zu_AccessString &= Format(Datum.Day, "#0") & "/"
            Datum_zu_AccessString &= Format(Datum.Year, "0000") & " "

            ' Example: 14:05:09 gives TmpInt 2 and ends as "02:05:09 PM". Hour 12 stays 12 with
            ' PM, and hour 0 is written as "00" with AM.
            Dim TmpInt As Integer = Datum.Hour
            If TmpInt > 12 Then TmpInt -= 12
            Datum_zu_AccessString &= Format(TmpInt, "00") & ":"
            Datum_zu_AccessString &= Format(Datum.Minute, "00") & ":"
            Datum_zu_AccessString &= Format(Datum.Second, "00") & " "
            ' Val of the two-digit hour equals Hour, so hours 12 to 23 get PM and 0 to 11 get AM.
            If Val(Format(Datum.Hour, "00")) > 11 Then
                Datum_zu_AccessString &= "PM#"
            Else
                Datum_zu_AccessString &= "AM#"
            End If
        End If
    End Function
    ''' <summary>
    ''' Masks characters so text can sit inside single-quoted SQL literals and be restored later.
    ''' Each listed code becomes "&lt;#" plus its decimal code plus "&gt;", e.g. "Tom's" becomes
    ''' "Tom&lt;#39&gt;s". LeerzeichenErhalten False also masks spaces. MaxTextLaenge &gt; 0 caps
    ''' the length without leaving half a token. NurFehlerAbfangen True masks only NUL and the
    ''' apostrophe.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Remove_Sonderzeichen = Text

        If Not NurFehlerAbfangen Then
            Dim I As Double
            ' Walks all 256 codes. Each Replace changes every occurrence of that character at
            ' once, so the result does not depend on where characters appear in the text.
            For I = 0 To 255 'Steuerzeichen entfernen'
                Select Case I
                    ' Code 171 is turned into a masked CR+LF pair only while the global
                    ' WP41Importer flag is set; otherwise it stays unchanged.
                    Case 171 'nur für WP Dokumente'
                        If WP41Importer Then
                            Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, CStr(Chr(I)), "<#13><#10>")
                        End If
                    ' The list covers control codes 0 to 31, both quote characters and a few
                    ' others. Because both quotes are masked, a masked value contains no quote
                    ' that could end the SQL literal it is pasted into.
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                        ' The InStr test skips the Replace call for characters that do not occur.
                        If InStr(Remove_Sonderzeichen, CStr(Chr(I))) > 0 Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, CStr(Chr(I)), "<#" & Format(I, "") & ">")
                End Select
            Next I
        Else
            ' Minimal mode: only NUL and the apostrophe are masked, which is enough to keep the
            ' value inside a quoted literal.
            If InStr(Remove_Sonderzeichen, vbNullChar) > 0 Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, vbNullChar, "<#0>")
            If InStr(Remove_Sonderzeichen, "'") > 0 Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, "'", "<#39>")
        End If

        If Not LeerzeichenErhalten Then
            'Leerzeichen als Sonderzeichen maskiert reinspeichern'
            Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, CStr(Chr(32)), "<#32>")
        End If

        If MaxTextLaenge > 0 Then
            ' If a token starts exactly at the cut position, the text is cut just before it so the
            ' limit cannot split the "<#" pair.
            If Mid(Remove_Sonderzeichen, MaxTextLaenge, 2) = "<#" Then Remove_Sonderzeichen = Strings.Left(Remove_Sonderzeichen, MaxTextLaenge - 1)
            Remove_Sonderzeichen = GB_Helper.GBFF.TextMaxLaenge(Remove_Sonderzeichen, MaxTextLaenge)
            ' After the helper has shortened the text, the last token start is checked. If it has
            ' no closing ">" and only digits (or nothing) follow, it is a partial token and is
            ' removed. Example: a result ending "abc<#3" becomes "abc". A complete last token such
            ' as "<#39>" is kept.
            Dim TmpInt1 As Integer = InStrRev(Remove_Sonderzeichen, "<#")
            If TmpInt1 > 0 Then
                Dim TmpInt2 As Integer = InStr(TmpInt1, Remove_Sonderzeichen, ">")
                If TmpInt2 = 0 AndAlso Not (Mid(Remove_Sonderzeichen, TmpInt1 + 2) Like "*[!0-9]*") Then Remove_Sonderzeichen = Microsoft.VisualBasic.Left(Remove_Sonderzeichen, TmpInt1 - 1)
            End If
        End If
    End Function
    ''' <summary>
    ''' Reverses Remove_Sonderzeichen. Each pass takes the first "&lt;#" and the next "&gt;",
    ''' converts the text between them with Val and Chr, and replaces every copy of that token.
    ''' Example: "a&lt;#39&gt;b&lt;#39&gt;" becomes "a'b'" in one pass. The loop stops when no
    ''' "&lt;#" is left or a "&lt;#" has no "&gt;" after it. Non-numeric token content gives Val 0
    ''' and so a NUL character.
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Restore_Sonderzeichen = Text

        Dim Charcode As Integer
        Dim TempStr As String
        Dim Position As Integer
        Dim Position2 As Integer

        Dim TempText As String = Text
        Position = InStr(1, TempText, "<#")

        While Position > 0
            ' The position is searched again on each pass because the replacements shorten the
            ' text.
            Position = InStr(1, TempText, "<#")
            If Position > 0 Then
                Position2 = InStr(Position + 1, TempText, ">")
                If Position2 <= 0 Then Exit While

                ' Takes the whole token with its brackets, then removes the trailing ">" and the
                ' leading "<#", leaving just the digits.
                TempStr = Mid(TempText, Position, Position2 - Position + 1)
                TempStr = Microsoft.VisualBasic.Left(TempStr, Len(TempStr) - 1)
                TempStr = Microsoft.VisualBasic.Right(TempStr, Len(TempStr) - 2)

                Charcode = CInt(Val(TempStr))

                TempText = Replace(TempText, "<#" & TempStr & ">", CStr(Chr(Charcode)))
            End If
        End While

        Restore_Sonderzeichen = TempText
    End Function
    ''' <summary>
    ''' Looks up a category by name using a parameter and returns the KategorieID of the first
    ''' matching row, or "" when there is none. The name is masked with Remove_Sonderzeichen because
    ''' the library stores names in masked form. Each call opens and closes its own connection, so
    ''' each Category.dat line costs one database round trip.
    ''' </summary>
    Private Function getVorhandeneKateID(ByVal Name As String) As String
        Dim oKategorienKonString As String = oConnConStr
        Dim oKategorienConnect As New OleDbConnection(oKategorienKonString)
        Dim oKategorienCommand As New OleDbCommand
        getVorhandeneKateID = ""
        oKategorienCommand.Connection = oKategorienConnect
        Dim oKategorienReader As OleDbDataReader = Nothing

        oKategorienCommand.CommandText = "SELECT KategorieID FROM Kategorien WHERE Bezeichnung=?"
        oKategorienCommand.Parameters.AddWithValue("@Bezeichnung", Remove_Sonderzeichen(Name, True, 0, False))
        oKategorienConnect.Open()
        oKategorienReader = oKategorienCommand.ExecuteReader()
        ' The return value of Read is not checked. With no matching row, GetString throws, and the
        ' catch leaves the result at "".
        oKategorienReader.Read()
        Try
            getVorhandeneKateID = oKategorienReader.GetString(0)
        Catch ex As Exception
        End Try
        oKategorienReader.Close()
        oKategorienConnect.Close()
        oKategorienConnect.Dispose()
    End Function
    ''' <summary>
    ''' Switches the form into progress mode: Panel3 appears, the input panel is locked, the close
    ''' box is hidden and both buttons are disabled, so the form cannot be closed and a second
    ''' import cannot start. Only the failure branch after copying undoes this.
    ''' </summary>
    Private Sub DisableControlsFuerImport()
        Panel3.Visible = True
        Panel2.Enabled = False
        Me.ControlBox = False
        btn_Schliessen.Enabled = False
        btn_OK.Enabled = False
    End Sub
    ''' <summary>
    ''' Loads a BMP preview and writes 16x16 and 32x32 PNG copies named Nr &amp; "_16.png" and Nr
    ''' &amp; "_32.png" into Neuer_Ordner, which must end with a backslash. Each copy is stretched
    ''' to fill its square, so a non-square aspect ratio is not kept. Bitmap.FromFile keeps the
    ''' source file locked until the Dispose at the end.
    ''' </summary>
    Private Sub AltBMP_zu_neu_PNG(ByVal BMPFilename As String, ByVal Neuer_Ordner As String, ByVal Nr As String)
        'BMP Datei lesen
        Dim TempBitmap As System.Drawing.Bitmap = System.Drawing.Bitmap.FromFile(BMPFilename)

        'Bilder neu skalieren -> PNG speichern
        Dim neuesBitmap_16 As New System.Drawing.Bitmap(CType(16, Integer), CType(16, Integer), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim Gfx_16 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(neuesBitmap_16)
        Gfx_16.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        Gfx_16.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Gfx_16.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
        Gfx_16.DrawImage(TempBitmap, 0, 0, CType(16, Integer), CType(16, Integer))
        neuesBitmap_16.Save(Neuer_Ordner & Nr & "_16.png", System.Drawing.Imaging.ImageFormat.Png)
        neuesBitmap_16.Dispose()
        Gfx_16.Dispose()

        Dim neuesBitmap_32 As New System.Drawing.Bitmap(CType(32, Integer), CType(32, Integer), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim Gfx_32 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(neuesBitmap_32)
        Gfx_32.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        Gfx_32.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Gfx_32.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
        Gfx_32.DrawImage(TempBitmap, 0, 0, CType(32, Integer), CType(32, Integer))
        neuesBitmap_32.Save(Neuer_Ordner & Nr & "_32.png", System.Drawing.Imaging.ImageFormat.Png)
        neuesBitmap_32.Dispose()
        Gfx_32.Dispose()

        TempBitmap.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the whole import in one pass on the UI thread, calling DoEvents so the progress bars
    ''' repaint. Phases and their ProgressBar1 ranges: unpack the source; read categories; rebuild
    ''' Index.dat and unpack each disk archive (0 to 33%); build per-disk data, databases and
    ''' extension archives (33 to 90%); run the queued library statements (90 to 99%); start the
    ''' helper. Rows for the per-disk databases are written immediately, not queued.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim Pfad As String = GB_Helper.SessionTemp
        Dim NeuerOrdner As Guid = Guid.NewGuid
        ' "imp_" plus a GUID gives each run its own folder. This same path is later handed to the
        ' helper through List.lst.
        Dim TempOrdner As String = Pfad & "imp_" & NeuerOrdner.ToString & "\"

        Dim SQLList As New ArrayList
        ' Kat and KatID are parallel lists: the same index holds a category's original name and
        ' its ID. Index.dat category names are translated to IDs through them.
        Dim Kat As ArrayList, KatID As ArrayList

        '1.) Datei(en) entpacken

        Dim KomplettWDiscat2DBFile As String()

        'Fortschrittsanzeigen zurücksetzen:
        ProgressBar1.Value = 0
        ProgressBar1.Text = ""
        ProgressBar2.Value = 0
        ProgressBar2.Visible = False

        Grid_DiskList.BeginUpdate()
        Grid_Dummy.BeginUpdate()
        Grid_Dummy2.BeginUpdate()
        Grid_Index.BeginUpdate()
        Grid_Kategorien.BeginUpdate()
        Grid_XLS2XLSX.BeginUpdate()


        ' The backup is checked again because the file may have changed since it was picked. On
        ' failure the controls stay usable, because DisableControlsFuerImport has not run yet.
        If chk_BackupImport.Checked Then
            If Not BackupFileIstOK(txt_DSC2Backup.Text) Then
                GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1234), GB_Helper.LangTxt(1235), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                Exit Sub
            End If

            GB_Helper.GBFF.MakeDir(TempOrdner)

            LabelX4.Text = GB_Helper.LangTxt(1236)
            DisableControlsFuerImport()

            Dim typo As Xceed.Zip.ZipArchive

            '1.) Index.dat
            '2.) Category.dat
            '3.) XXXX.EVLATRO
            'einzeln aus Zip-Datei extrahieren

            Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"

            typo = New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(txt_DSC2Backup.Text))
            With typo
                Dim SourceFiles() As Xceed.FileSystem.AbstractFile = .GetFiles(False, "*.*")
                Dim Fortschritt As Integer
                Dim TmpFilename As String
                For I As Integer = 0 To UBound(SourceFiles)
                    ' Math.Max(1, ...) prevents a division by zero when there is a single entry
                    ' (UBound 0). With 5 entries (UBound 4) the bar shows 0, 25, 50, 75 and 100.
                    Fortschritt = CInt((I / Math.Max(1, UBound(SourceFiles))) * 100)
                    ProgressBar1.Value = Fortschritt
                    ProgressBar1.Text = Format(Fortschritt, "##0") & "%..."
                    My.Application.DoEvents()

                    ' Removing "%DATA%" puts the files directly into TempOrdner, under the names
                    ' the later checks and reads expect.
                    TmpFilename = TempOrdner & Replace(SourceFiles(I).FullName, "%DATA%", "")
                    ' Entries whose name would resolve outside TempOrdner are skipped rather than
                    ' extracted.
                    If Not PfadInOrdner(TempOrdner, TmpFilename) Then Continue For
                    Try
                        SourceFiles(I).CopyTo(New Xceed.FileSystem.DiskFile(TmpFilename), True)
                    Catch ex As Exception
                    End Try

                    Try
                        ' Resets attributes to Normal, so a file copied as read-only can still be
                        ' deleted or overwritten later, as the Index.dat rewrite does.
                        SetAttr(TmpFilename, FileAttribute.Normal)
                    Catch ex As Exception
                    End Try
                Next
            End With

            typo = Nothing
        Else
            ' The folder is validated again at click time; on failure the controls stay usable.
            If Not GueltigerDSC2Pfad(txt_DSC2Ordner.Text) Then
                GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1230), GB_Helper.LangTxt(1231), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                Exit Sub
            End If

            GB_Helper.GBFF.MakeDir(TempOrdner)

            LabelX4.Text = GB_Helper.LangTxt(1237)
            DisableControlsFuerImport()

            ' Only top-level files are copied; subfolders of the catalog folder are not.
            Dim SourceFiles As String() = Directory.GetFiles(txt_DSC2Ordner.Text, "*.*", IO.SearchOption.TopDirectoryOnly)
            Dim Fortschritt As Integer
            For I As Integer = 0 To UBound(SourceFiles)
                Fortschritt = CInt((I / Math.Max(1, UBound(SourceFiles))) * 100)
                ProgressBar1.Value = Fortschritt
                ProgressBar1.Text = Format(Fortschritt, "##0") & "%..."
                My.Application.DoEvents()

                Try
                    ' Everything is worked on as a copy in TempOrdner, so the later rewrite of
                    ' Index.dat never touches the source folder.
                    File.Copy(SourceFiles(I), TempOrdner & GB_Helper.GBFF.FilenameOnly(SourceFiles(I), False), True)
                Catch ex As Exception
                End Try

                Try
                    SetAttr(TempOrdner & GB_Helper.GBFF.FilenameOnly(SourceFiles(I), False), FileAttribute.Normal)
                Catch ex As Exception
                End Try
            Next
        End If

        'Nach DSC2-Datenbank-Datei EVLATRO suchen:
        Dim ZipDateiUmbenennen As Boolean = False
        Dim KateListString As String = ""
        ' Looks only at the top level of TempOrdner, where both source kinds have put the disk
        ' archives.
        KomplettWDiscat2DBFile = Directory.GetFiles(TempOrdner, "*.EVLATRO", IO.SearchOption.TopDirectoryOnly)
        If KomplettWDiscat2DBFile.Length > 0 Then
            ' An import needs at least one .EVLATRO archive plus Index.dat and Category.dat.
            ' Otherwise the controls return to their state before DisableControlsFuerImport, and
            ' OK stays disabled until a valid source is chosen again.
            ZipDateiUmbenennen = File.Exists(TempOrdner & "Index.dat") And File.Exists(TempOrdner & "Category.dat")
        End If

        'Vorhandensein von mind. Index.dat/Category.dat/*.EVLATRO prüfen
        If Not ZipDateiUmbenennen Then
            ' Puts back the state from before DisableControlsFuerImport, but leaves OK disabled so
            ' the same invalid source cannot simply be started again.
            GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1238), GB_Helper.LangTxt(1239), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
            Panel3.Visible = False
            Panel2.Enabled = True
            Me.ControlBox = True
            btn_Schliessen.Enabled = True
            btn_OK.Enabled = False

            Exit Sub
        Else
            '2.) Kategorien aus Category.dat:
            LabelX4.Text = GB_Helper.LangTxt(1240)
            ProgressBar1.Value = 0
            ProgressBar1.Text = "0%..."
            My.Application.DoEvents()

            KatID = New ArrayList
            Kat = New ArrayList
            Dim TempArr() As String
            Dim TmpStr As String, KateID_ex As String
            ' Grid_Kategorien gets three string columns: the ID, the original name, and "*" when
            ' the category already exists in the library.
            With Grid_Kategorien
                .Rows.Fixed = 0
                .Rows.Count = 0
                .Cols.Fixed = 0
                .Cols.Count = 3
                .Clear(ClearFlags.All)
                For ColKat As Integer = 0 To .Cols.Count - 1
                    .Cols(ColKat).DataType = GetType(String)
                Next

                ' Category.dat is read with the system default code page and holds one category
                ' name per CRLF line.
                TempArr = Split(File.ReadAllText(TempOrdner & "Category.dat", System.Text.Encoding.Default), vbCrLf)
                For I As Integer = 0 To UBound(TempArr) 'Category.dat'
                    ' Double quotes become apostrophes before the lookup. Index.dat category
                    ' references get the same replacement later, so Kat.IndexOf can match them.
                    TempArr(I) = Replace(TempArr(I), Chr(34), "'")
                    If Trim(TempArr(I)) <> "" Then
                        KateID_ex = getVorhandeneKateID(TempArr(I))

                        If KateID_ex = "" Then
                            'Kategorie existiert noch nicht:
                            KateID_ex = "k-" & LCase(Guid.NewGuid.ToString)
                            TmpStr = ""

                            SQLList.Add("INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort, Beschreibung, Frei1, Frei2, Frei3, Frei4, Frei5) VALUES ('" & KateID_ex & "', '" & Remove_Sonderzeichen(TempArr(I), True, 250, False) & "', 0, '', '', '', '', '', '')")
                        Else
                            'Kategorie existiert schon (DsC ignoriert den Import, da der Name identisch ist):
                            TmpStr = "*"
                        End If

                        ' Kat keeps the unmasked name so the match against Index.dat works on the
                        ' raw text.
                        Kat.Add(TempArr(I)) 'Original-Name
                        KatID.Add(KateID_ex)

                        .AddItem(KateID_ex & vbTab & TempArr(I) & vbTab & TmpStr) 'KatID | Original-Name | "" bzw. "*" (ist schon in der Bibliothek)
                    End If
                Next
            End With

            ProgressBar1.Value = 1
            ProgressBar1.Text = "1%..."
            My.Application.DoEvents()

            '1.) DSC2-DB-Ordner:
            KateListString = ""
            ' Grid_Index has six string columns. After the rewrite below they hold: 0 the new
            ' DiskID, 1 the archive file name, 2 the remapped internTyp, 3 the remapped type/icon
            ' value, 4 the disk name and 5 the category ID.
            With Grid_Index
                .Rows.Fixed = 0
                .Rows.Count = 0
                .Cols.Fixed = 0
                .Cols.Count = 6
                .Clear(ClearFlags.All)
                For ColKat As Integer = 0 To .Cols.Count - 1
                    .Cols(ColKat).DataType = GetType(String)
                Next
                ' Splits only at CR, and keeps a line only if it has exactly six tab-separated
                ' fields. The kept lines are written back, each ending in CRLF, and read again, so
                ' the file now holds only six-field lines.
                Dim Lines() As String = Split(File.ReadAllText(TempOrdner & "Index.dat", System.Text.Encoding.Default), Chr(13))
                Dim LineCUS() As String
                Dim TempStript As String = ""
                For I As Integer = 0 To UBound(Lines) 'Index.dat'
                    LineCUS = Split(Lines(I), Chr(9))
                    If LineCUS.Length = 6 Then
                        TempStript &= Lines(I) & vbCrLf
                    End If
                Next

                Try
                    File.Delete(TempOrdner & "Index.dat")
                Catch ex As Exception
                End Try
                File.WriteAllText(TempOrdner & "Index.dat", TempStript, System.Text.Encoding.Default)

                Lines = Split(File.ReadAllText(TempOrdner & "Index.dat", System.Text.Encoding.Default), vbCrLf)
                ' The loop starts at 1, so the first kept line is never imported. The empty piece
                ' after the last CRLF fails the six-field test and is only logged to the console.
                For I As Integer = 1 To UBound(Lines) 'Index.dat'
                    Dim SplittforYes() As String = Split(Lines(I), Chr(9))
                    If SplittforYes.Length = 6 Then
                        ' A value of 4 in column 2 creates no disk. Its name (column 4) is added
                        ' to KateListString, joined with "<br/>● ", and listed in the final
                        ' message.
                        If Val(SplittforYes(2)) = 4 Then 'Item is a Notebook
                            If KateListString = "" Then
                                KateListString = "● " & SplittforYes(4)
                            Else
                                KateListString = KateListString & "<br/>● " & SplittforYes(4)
                            End If
                        Else
                            'Kategoriereferenz am Ende anfügen:
                            SplittforYes(5) = Replace(SplittforYes(5), Chr(34), "'") 'Sicherheitshalber Hochkommata vereinheitlichen
                            ' Looks up the category name exactly first, then again with
                            ' apostrophes removed. An unknown name becomes "", so the disk gets no
                            ' category.
                            Dim I1 As Integer = Kat.IndexOf(SplittforYes(5))
                            If I1 = -1 Then I1 = Kat.IndexOf(Replace(SplittforYes(5), "'", ""))
                            If I1 > -1 Then
                                SplittforYes(5) = CStr(KatID(I1))
                            Else
                                SplittforYes(5) = ""
                            End If

                            ' AddItem splits the tab-separated line into the six cells. Columns 5,
                            ' 3, 2 and 0 are then overwritten.
                            .AddItem(Lines(I))
                            'neue KatID einfügen:
                            .SetData(.Rows.Count - 1, 5, SplittforYes(5), True)

                            'Aufbewahrung umsetzen:
                            Select Case Val(CStr(.GetData(.Rows.Count - 1, 3)))
                                ' Column 3 mapping: 0→6, 1→5, 2 unchanged, 3→4, and 4→1 if column
                                ' 2 is 2, otherwise 0. Other values stay as they are. Column 3 is
                                ' converted before column 2, so this case still sees the original
                                ' column 2.
                                Case 0 'Ja (= ist in der Box), neu: 6=Ja
                                    .SetData(.Rows.Count - 1, 3, "6", True)
                                Case 1 'Nein (= ist nicht in der Box), neu: 5=Nein
                                    .SetData(.Rows.Count - 1, 3, "5", True)
                                Case 2 'In Bearbeitung: bleibt unverändert
                                Case 3 'Unbekannt, neu: 4
                                    .SetData(.Rows.Count - 1, 3, "4", True)
                                Case 4 'Notebook
                                    If Val(CStr(.GetData(.Rows.Count - 1, 2))) = 2 Then
                                        .SetData(.Rows.Count - 1, 3, "1", True) 'Datei
                                    Else
                                        .SetData(.Rows.Count - 1, 3, "0", True) 'Ordner
                                    End If
                            End Select
                            ' Column 2 mapping: 2 becomes 1, every other value becomes 0.
                            If Val(CStr(.GetData(.Rows.Count - 1, 2))) = 2 Then
                                .SetData(.Rows.Count - 1, 2, "1", True)
                            Else
                                .SetData(.Rows.Count - 1, 2, "0", True)
                            End If
                            'Neue DiskID:
                            .SetData(.Rows.Count - 1, 0, "{" & LCase(Guid.NewGuid.ToString) & "}", True)
                        End If
                    Else
                        Console.WriteLine("Zeile übersprungen: ungültig")
                    End If
                Next

                'Progressbar: EVLATRO-Dateien entpacken:
                Dim Pb3f As Single = CType(33 / .Rows.Count, Single)
                For I As Integer = 0 To .Rows.Count - 1
                    ProgressBar1.Value = CInt((I / .Rows.Count) * 33)
                    ProgressBar1.Text = Format(ProgressBar1.Value, "##0") & "%..."
                    My.Application.DoEvents()

                    Dim XXX1 As Integer = CInt(ProgressBar1.Value)

                    'Diskordner erstellen:
                    GB_Helper.GBFF.MakeDir(TempOrdner & .GetData(I, 0) & "\")

                    'EVLATRO entpacken
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"

                    ' Index.dat col 1 names this disk's .EVLATRO archive, which was copied into
                    ' TempOrdner with the other files.
                    Dim typo As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(TempOrdner & .GetData(I, 1)))
                    With typo
                        Dim SourceFiles() As Xceed.FileSystem.AbstractFile = .GetFiles(False, "*.*")
                        For XI As Integer = 0 To UBound(SourceFiles)
                            Dim Fortschritt As Single = CSng((XI / Math.Max(1, UBound(SourceFiles))) * Pb3f)
                            If CInt(XXX1 + Fortschritt) > ProgressBar1.Value Then
                                ProgressBar1.Value = CInt(XXX1 + Fortschritt)
                                ProgressBar1.Text = Format(ProgressBar1.Value, "##0") & "%..."
                                My.Application.DoEvents()
                            End If

                            Dim TmpFilename As String = SourceFiles(XI).FullName
                            ' A leading backslash is removed so the entry lands directly inside
                            ' the disk folder.
                            If Microsoft.VisualBasic.Left(TmpFilename, 1) = "\" Then TmpFilename = Microsoft.VisualBasic.Right(TmpFilename, Len(TmpFilename) - 1)

                            If InStr(TmpFilename, "\") > 0 Then Stop

                            Dim TargetFile As String = TempOrdner & Grid_Index.GetData(I, 0) & "\" & TmpFilename
                            ' The same containment test, this time against the disk folder:
                            ' entries that would resolve outside it are skipped.
                            If Not PfadInOrdner(TempOrdner & Grid_Index.GetData(I, 0) & "\", TargetFile) Then Continue For

                            If SourceFiles(XI).Exists Then
                                Try
                                    SourceFiles(XI).CopyTo(New Xceed.FileSystem.DiskFile(TargetFile), True)
                                Catch ex As Exception
                                End Try
                            End If

                            Try
                                SetAttr(TargetFile, FileAttribute.Normal)
                            Catch ex As Exception
                            End Try
                        Next
                    End With

                    typo = Nothing
                Next
            End With
            ProgressBar1.Value = 33
            ProgressBar1.Text = "33%..."
            My.Application.DoEvents()

            Dim ListDummy As String = TempOrdner & Guid.NewGuid.ToString & "\"
            GB_Helper.GBFF.MakeDir(ListDummy)

            ' Grid_DiskList gets one row per Grid_Index row and 26 string columns, in the same
            ' order as the DiskList INSERT columns (0 DiskID up to 25 Aufbewahrung).
            With Grid_DiskList
                'DiskIndex:
                .Rows.Fixed = 0
                .Rows.Count = Grid_Index.Rows.Count
                .Cols.Fixed = 0
                .Cols.Count = 26
                .Clear(ClearFlags.All)
                For ColKat As Integer = 0 To .Cols.Count - 1
                    .Cols(ColKat).DataType = GetType(String)
                Next
            End With

            ProgressBar2.Visible = True
            ' Per-disk loop. ProgressBar2 shows the disk name and, further down, progress through
            ' that disk's files.
            For I As Integer = 0 To Grid_Index.Rows.Count - 1
                ProgressBar2.Value = 0
                ProgressBar2.Text = CStr(Grid_Index.GetData(I, 4))
                My.Application.DoEvents()

                'Einfügen einer neuen Zeile:
                Grid_DiskList.SetData(I, 0, Grid_Index.GetData(I, 0), True) 'DiskID
                Grid_DiskList.SetData(I, 1, Grid_Index.GetData(I, 2), True) 'internTyp
                Grid_DiskList.SetData(I, 2, Grid_Index.GetData(I, 3), True) 'DrIcon
                ' Column 3 of Grid_Index is used for both DrIcon (column 2) and Disktyp (column
                ' 7).
                Grid_DiskList.SetData(I, 7, Grid_Index.GetData(I, 3), True) 'Disktyp
                Grid_DiskList.SetData(I, 4, Grid_Index.GetData(I, 4), True) 'Disk-Bezeichnung
                Grid_DiskList.SetData(I, 23, Grid_Index.GetData(I, 5), True) 'KateID

                'ArchivDatum:
                Dim DiskFile As String = TempOrdner & Grid_Index.GetData(I, 0) & "\"
                ' DateTime.txt holds a date "dd.mm.yyyy" on its first line and a time "hh:mm:ss"
                ' on its second. Short values are zero-padded on the left to 10 and 8 characters
                ' so fixed positions work; e.g. "9:05:07" becomes "09:05:07" and gives 9, 5, 7. If
                ' the date cannot be built, the current time to the second is kept.
                If File.Exists(DiskFile & "DateTime.txt") Then
                    Dim Archivdatum As Date = Now
                    Dim DatumArr() As String = Split(File.ReadAllText(DiskFile & "DateTime.txt", System.Text.Encoding.Default), vbCrLf)
                    If DatumArr(0) <> "" And DatumArr(1) <> "" Then
                        Archivdatum = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

                        While Len(DatumArr(0)) < 10
                            DatumArr(0) = "0" & DatumArr(0)
                        End While
                        While Len(DatumArr(1)) < 8
                            DatumArr(1) = "0" & DatumArr(1)
                        End While

                        Try
                            Archivdatum = New Date(CInt(Val(Microsoft.VisualBasic.Right(DatumArr(0), 4))), CInt(Val(Mid(DatumArr(0), 4, 2))), CInt(Val(Microsoft.VisualBasic.Left(DatumArr(0), 2))), CInt(Val(Microsoft.VisualBasic.Left(DatumArr(1), 2))), CInt(Val(Mid(DatumArr(1), 4, 2))), CInt(Val(Microsoft.VisualBasic.Right(DatumArr(1), 2))), 0, DateTimeKind.Local)
                        Catch ex As Exception
                        End Try
                        ' Stored as an Access literal, because the INSERT pastes this column
                        ' without quotes.
                        Grid_DiskList.SetData(I, 3, Datum_zu_AccessString(Archivdatum), True)
                    End If
                End If

                'DriveInfo.txt:
                If File.Exists(DiskFile & "DriveInfo.txt") Then
                    ' DriveInfo.txt lines have the form "key TAB value". AvailableSpace fills
                    ' columns 5 and 9, FileSystem column 6, TotalSpace column 10 and Volumelabel
                    ' column 11. The other listed keys are read but ignored, and keys not listed
                    ' are skipped.
                    Dim InfoArr() As String = Split(File.ReadAllText(DiskFile & "DriveInfo.txt", System.Text.Encoding.Default), vbCrLf)
                    Dim InfoArr2() As String

                    For XI As Integer = 0 To UBound(InfoArr)
                        InfoArr2 = Split(InfoArr(XI), vbTab)
                        Select Case InfoArr2(0)
                            Case "AvailableSpace"
                                Grid_DiskList.SetData(I, 5, InfoArr2(1), True)
                                Grid_DiskList.SetData(I, 9, InfoArr2(1), True)
                            Case "DriveType"
                            Case "DriveTypeText"
                            Case "FileSystem"
                                Grid_DiskList.SetData(I, 6, InfoArr2(1), True)
                            Case "SerialNumber"
                            Case "Sharename"
                            Case "TotalSpace"
                                Grid_DiskList.SetData(I, 10, InfoArr2(1), True)
                            Case "Volumelabel"
                                Grid_DiskList.SetData(I, 11, InfoArr2(1), True)
                        End Select
                    Next
                End If

                'Kommentar.txt
                If File.Exists(DiskFile & "Kommentar.txt") Then
                    ' A comment is kept only if it contains more than line breaks. This read has
                    ' no explicit encoding, so File.ReadAllText uses UTF-8 with BOM detection
                    ' instead of the system code page used elsewhere.
                    Dim Kommentar As String = File.ReadAllText(DiskFile & "Kommentar.txt")
                    If Trim(Replace(Kommentar, vbCrLf, "")) <> "" Then
                        Grid_DiskList.SetData(I, 12, Kommentar, True)
                    End If
                End If

                If File.Exists(DiskFile & "Nr.txt") Then
                    Dim TempStr As String = File.ReadAllText(DiskFile & "Nr.txt")
                    If Trim(TempStr) <> "" Then
                        Grid_DiskList.SetData(I, 19, TempStr, True)
                    End If
                End If

                'DriveLetter:
                If File.Exists(DiskFile & "CatalogSettings.txt") Then
                    ' The Driveletter value goes whole into column 8 and its first character into
                    ' column 13, e.g. "E:\" gives "E". Lines with fewer than two fields, or with
                    ' an empty key or value, are skipped.
                    Dim SettingsArr() As String = Split(File.ReadAllText(DiskFile & "CatalogSettings.txt", System.Text.Encoding.Default), vbCrLf)
                    Dim SettingsArr2() As String
                    For XI As Integer = 0 To UBound(SettingsArr)
                        SettingsArr2 = Split(SettingsArr(XI), vbTab)
                        If UBound(SettingsArr2) >= 1 Then
                            If SettingsArr2(0) <> "" And SettingsArr2(1) <> "" Then
                                Select Case SettingsArr2(0)
                                    Case "Driveletter"
                                        Grid_DiskList.SetData(I, 8, SettingsArr2(1), True)
                                        Grid_DiskList.SetData(I, 13, Microsoft.VisualBasic.Left(SettingsArr2(1), 1), True)
                                End Select
                            End If
                        End If
                    Next
                End If

                If File.Exists(DiskFile & "Aufbewahrung.txt") Then 'Diskziel(Bereich) bei Notebooks
                    Grid_DiskList.SetData(I, 25, File.ReadAllText(DiskFile & "Aufbewahrung.txt", System.Text.Encoding.Default), True)
                End If

                ' The four audio text files are read only when the remapped columns 2 and 3 of
                ' Grid_Index are both 1.
                If Val(CStr(Grid_Index.GetData(I, 2))) = 1 And Val(CStr(Grid_Index.GetData(I, 3))) = 1 Then
                    If File.Exists(DiskFile & "AudioAlbum.txt") Then 'AudioAlbum
                        Grid_DiskList.SetData(I, 14, File.ReadAllText(DiskFile & "AudioAlbum.txt", System.Text.Encoding.Default), True)
                    End If
                    If File.Exists(DiskFile & "AudioInterpret.txt") Then 'AudioArtist
                        Grid_DiskList.SetData(I, 15, File.ReadAllText(DiskFile & "AudioInterpret.txt", System.Text.Encoding.Default), True)
                    End If
                    If File.Exists(DiskFile & "AudioGenre.txt") Then 'AudioGenre
                        Grid_DiskList.SetData(I, 16, File.ReadAllText(DiskFile & "AudioGenre.txt", System.Text.Encoding.Default), True)
                    End If
                    If File.Exists(DiskFile & "AudioJahr.txt") Then 'AudioJahr
                        Grid_DiskList.SetData(I, 18, File.ReadAllText(DiskFile & "AudioJahr.txt", System.Text.Encoding.Default), True)
                    End If
                End If

                'DSC3Ordner anlegen:
                Dim DSC3Folder As String = DiskFile & "DSC3\"
                ' Each of the three subfolders is zipped into its own .DSC3extendedN archive at
                ' the end of the disk loop, if it is not empty: 1 gets PNGs made from BMP
                ' previews, 2 gets drive icons and Folder.lst, 3 gets converted or copied
                ' previews.
                GB_Helper.GBFF.MakeDir(DSC3Folder)
                GB_Helper.GBFF.MakeDir(DSC3Folder & "1\")
                GB_Helper.GBFF.MakeDir(DSC3Folder & "2\")
                GB_Helper.GBFF.MakeDir(DSC3Folder & "3\")

                'Eigenes Laufwerksicon extrahieren
                If File.Exists(DiskFile & "DriveIcon.ico") Then
                    ' A disk's own icon is written under the Driveicon names, so it takes
                    ' precedence over the default icon copied below.
                    GBexi.ExtractIcons(DiskFile & "DriveIcon.ico", DSC3Folder & "2\Driveicon_16.png", DSC3Folder & "2\Driveicon_32.png")
                End If

                'Standard-Laufwerksicon speichern
                Select Case Val(CStr(Grid_DiskList.GetData(I, 2)))
                    Case 0 'CD-Rom
                        My.Resources.DR_CDRom_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_CDRom_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case 1 'Audio CD
                        My.Resources.DR_AudioCD_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_AudioCD_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case 2 'Festplatte
                        My.Resources.DR_Fixed_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_Fixed_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case 3 'Festplatte mit Windows
                        My.Resources.DR_Fixed_C_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_Fixed_C_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case 4 'Netzwerk
                        My.Resources.DR_Network_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_Network_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case 5 'Wechseldatenträger
                        My.Resources.DR_Removeable_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_Removeable_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                    Case Else 'Andere
                        My.Resources.DR_Other_16.Save(DSC3Folder & "2\DriveiconOrig_16.png", System.Drawing.Imaging.ImageFormat.Png)
                        My.Resources.DR_Other_32.Save(DSC3Folder & "2\DriveiconOrig_32.png", System.Drawing.Imaging.ImageFormat.Png)
                End Select

                ' Without the disk's own icon, the default is copied to the Driveicon names, so
                ' folder 2 ends up with both name pairs as long as the copies succeed.
                If Not File.Exists(DSC3Folder & "2\Driveicon_16.png") Then
                    Try
                        File.Copy(DSC3Folder & "2\DriveiconOrig_16.png", DSC3Folder & "2\Driveicon_16.png", True)
                    Catch ex As Exception
                    End Try
                    Try
                        File.Copy(DSC3Folder & "2\DriveiconOrig_32.png", DSC3Folder & "2\Driveicon_32.png", True)
                    Catch ex As Exception
                    End Try
                End If

                If File.Exists(DiskFile & "Folders.txt") Then 'Ordnerliste
                    With Grid_Dummy
                        .BeginUpdate()
                        .Rows.Fixed = 0
                        .Rows.Count = 0
                        .Cols.Fixed = 0
                        .Cols.Count = 0
                        .Clear(ClearFlags.All)
                        For ColKat As Integer = 0 To .Cols.Count - 1
                            .Cols(ColKat).DataType = GetType(String)
                        Next
                        .Cols.Count = 10
                        Dim TempStr As String = File.ReadAllText(DiskFile & "Folders.txt", System.Text.Encoding.Default)
                        Dim Trennzeichen As String = ""

                        ' The line separator is chosen in this order: CRLF, then LF, then CR. A
                        ' file with only one line falls back to CRLF and stays whole.
                        If TempStr.Contains(vbCrLf) Then
                            Trennzeichen = vbCrLf
                        ElseIf TempStr.Contains(Chr(10)) Then
                            Trennzeichen = Chr(10)
                        ElseIf TempStr.Contains(Chr(13)) Then
                            Trennzeichen = Chr(13)
                        Else
                            Trennzeichen = vbCrLf
                        End If

                        Dim LineCUS() As String
                        LineCUS = Split(TempStr, Trennzeichen)
                        For XI As Integer = 0 To UBound(LineCUS)
                            ' Lines that start with a tab, or are blank, are not folder records
                            ' and are skipped.
                            If Microsoft.VisualBasic.Left(LineCUS(XI), 1) = vbTab Or Trim(LineCUS(XI)) = "" Then
                                Continue For
                            End If
                            .AddItem(LineCUS(XI))
                        Next
                        .Cols.Count = 10

                        'Pfade ersetzen:
                        Dim TempLen1 As Integer, TempStr1 As String, TempStr2 As String
                        For XI As Integer = 0 To .Rows.Count - 1
                            ' Paths in Folders.txt start with "a_" plus the archive name from
                            ' Index.dat col 1. That prefix is cut off and replaced by the DiskID
                            ' and ":". For archive "Disk1.EVLATRO" the prefix is 18 characters
                            ' long, so "a_Disk1.EVLATRO\Docs" becomes "{...}:\Docs".
                            TempLen1 = Len("a_" & CStr(Grid_Index.GetData(I, 1))) 'Länge des eigenen Pfadanteils
                            'Pfade ändern:
                            TempStr1 = CStr(.GetData(XI, 0))
                            TempStr2 = CStr(.GetData(XI, 1))
                            TempStr1 = CStr(Grid_DiskList.GetData(I, 0)) & ":" & Microsoft.VisualBasic.Right(TempStr1, Len(TempStr1) - TempLen1)
                            TempStr2 = CStr(Grid_DiskList.GetData(I, 0)) & ":" & Microsoft.VisualBasic.Right(TempStr2, Len(TempStr2) - TempLen1)
                            .SetData(XI, 0, TempStr1, True)
                            .SetData(XI, 1, TempStr2, True)

                            'Spalten 0 und 1 vertauschen:
                            TempStr1 = CStr(.GetData(XI, 0))
                            TempStr2 = CStr(.GetData(XI, 1))

                            .SetData(XI, 0, TempStr2, True)
                            .SetData(XI, 1, TempStr1, True)

                            'Größe:
                            If Val(CStr(.GetData(XI, 5))) <> 0 Then
                                .SetData(XI, 3, "C", True)
                            Else
                                .SetData(XI, 3, "", True)
                            End If

                            'LetztGeändert
                            Dim TempLet As String = CStr(.GetData(XI, 7))
                            If Len(TempLet) = 19 Then
                                Dim NewDate As New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
                                Try
                                    NewDate = New Date(CInt(Val(Mid(TempLet, 7, 4))), CInt(Val(Mid(TempLet, 4, 2))), CInt(Val(Microsoft.VisualBasic.Left(TempLet, 2))), CInt(Val(Mid(TempLet, 12, 2))), CInt(Val(Mid(TempLet, 15, 2))), CInt(Val(Mid(TempLet, 18, 2))), 0, DateTimeKind.Local)
                                Catch ex As Exception
                                End Try
                                .SetData(XI, 4, Datum_zu_AccessString(NewDate))
                            Else
                                .SetData(XI, 4, "", True)
                            End If
                        Next

                        'Folder.lst schreiben
                        Dim FolderListe As String = Grid_DiskList.GetData(I, 0).ToString & ":\¦¦" & Grid_DiskList.GetData(I, 4).ToString & "¦¦" & vbCrLf
                        For XI As Integer = 0 To .Rows.Count - 1
                            FolderListe &= .GetData(XI, 0) & "¦" & .GetData(XI, 1) & "¦" & .GetData(XI, 2) & "¦" & .GetData(XI, 3) & "¦" & .GetData(XI, 4) & "¦" & vbCrLf
                        Next
                        File.WriteAllText(DSC3Folder & "2\Folder.lst", FolderListe, System.Text.Encoding.Unicode)
                    End With
                End If

                ' Builds the DiskList INSERT by concatenating Grid_DiskList cells in column order,
                ' and queues it in SQLList. It runs against the library only after all disks are
                ' done.
                Dim ImportString As String = "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, DrAvailableFreeSpace, DrDriveFormat, DrDriveType, DrName, DrTotalFreeSpace, DrTotalSize, DrVolumeLabel, DiskNotiz, OrigDriveLetter, ACAlbum, ACArtist, ACGenre, ACNote, ACYear, DNo1, Dno2, FolderArr, Coverbild, KateID, Filter, Aufbewahrung) VALUES ('" & CStr(Grid_DiskList.GetData(I, 0)) & "'"
                With Grid_DiskList
                    For XI As Integer = 1 To .Cols.Count - 1
                        Select Case XI
                            ' Numeric columns go through the GBDB conversion helpers and are
                            ' pasted without quotes.
                            Case 1, 2, 5, 7, 9, 10, 20 'int
                                ImportString &= ", " & GB_Helper.GBDB.ZahlzuDBstring(GB_Helper.GBDB.TextzuZahl(CStr(.GetData(I, XI))))
                            ' Column 3 holds either an Access date literal or "". An empty value
                            ' is replaced by the sentinel literal.
                            Case 3 'Datum
                                If CStr(.GetData(I, XI)) = "" Then
                                    ImportString &= ", #01/01/1001 00:00:00#"
                                Else
                                    ImportString &= ", " & .GetData(I, XI)
                                End If
                            ' Memo columns are capped at 60000 characters and other text columns
                            ' at 250, leaving room under the 255-character text field size.
                            Case 12, 17, 24 'MEMO
                                ImportString &= ", '" & Remove_Sonderzeichen(CStr(.GetData(I, XI)), True, 60000, False) & "'"
                            Case Else
                                ImportString &= ", '" & Remove_Sonderzeichen(CStr(.GetData(I, XI)), True, 250, False) & "'" 'TEXT-Feld: max. 255 Zeichen
                        End Select
                    Next
                End With
                ImportString &= ")"
                ' After masking, NUL tokens are removed, and a masked CR/LF pair right before a
                ' closing quote or right after an opening quote is dropped. Example:
                ' "Note<#13><#10>')" becomes "Note')", which trims a trailing line break from a
                ' value.
                ImportString = Replace(ImportString, "<#0>", "")
                ImportString = Replace(ImportString, "<#13><#10>'", "'")
                ImportString = Replace(ImportString, "'<#13><#10>", "'")
                SQLList.Add(ImportString)

                'Dateien vom DIR erfassen:
                If File.Exists(DiskFile & "FileFolder.txt") Then
                    With Grid_Dummy
                        .Rows.Fixed = 0
                        .Rows.Count = 0
                        .Cols.Fixed = 0
                        .Cols.Count = 0
                        .Clear(ClearFlags.All)
                        For ColKat As Integer = 0 To .Cols.Count - 1
                            .Cols(ColKat).DataType = GetType(String)
                        Next
                        .Cols.Count = 35
                        Dim TempStr As String = File.ReadAllText(DiskFile & "FileFolder.txt", System.Text.Encoding.Default)
                        Dim Trennzeichen As String = ""

                        If TempStr.Contains(vbCrLf) Then
                            Trennzeichen = vbCrLf
                        ElseIf TempStr.Contains(Chr(10)) Then
                            Trennzeichen = Chr(10)
                        ElseIf TempStr.Contains(Chr(13)) Then
                            Trennzeichen = Chr(13)
                        Else
                            Trennzeichen = vbCrLf
                        End If

                        Dim LineCUS() As String
                        LineCUS = Split(TempStr, Trennzeichen)
                        For XI As Integer = 0 To UBound(LineCUS)
                            If Microsoft.VisualBasic.Left(LineCUS(XI), 1) = vbTab Or Trim(LineCUS(XI)) = "" Then
                                Continue For
                            End If
                            .AddItem(LineCUS(XI))
                        Next
                        .Cols.Count = 35

                        ' Removes rows whose column 7 is 1 (the directory flag, shown as "D"
                        ' below), so only files remain. The For bound is fixed at the start. XI is
                        ' decremented so the row that moved up is checked again, and the range
                        ' guard stops reads past the shortened end.
                        For XI As Integer = 0 To .Rows.Count - 1
                            If XI >= 0 And XI < .Rows.Count Then
                                If Val(CStr(.GetData(XI, 7))) = 1 Then
                                    .RemoveItem(XI) 'Zeile XI löschen
                                    XI -= 1 'Zeile neu prüfen
                                End If
                            End If
                        Next
                    End With

                    ' Grid_Dummy2 gets one row per remaining file and 26 string columns in
                    ' DiskFiles INSERT order: 0 DiskID, 1 Nmmr, up to 24 PrevExist and 25 MInfo.
                    With Grid_Dummy2
                        .Rows.Fixed = 0
                        .Rows.Count = Grid_Dummy.Rows.Count
                        .Cols.Fixed = 0
                        .Cols.Count = 26
                        .Clear(ClearFlags.All)
                        For ColKat As Integer = 0 To .Cols.Count - 1
                            .Cols(ColKat).DataType = GetType(String)
                        Next
                        ProgressBar2.Value = 0
                        For XI As Integer = 0 To .Rows.Count - 1
                            Dim TempInt2 As Integer = CInt((XI / .Rows.Count) * 100)
                            If TempInt2 > ProgressBar2.Value Then
                                ProgressBar2.Value = TempInt2
                                ProgressBar2.Refresh()
                            End If

                            .SetData(XI, 0, Grid_DiskList.GetData(I, 0), True)
                            ' Nmmr is the 1-based row number. Preview files in folders 1 and 3 are
                            ' named with the same number, which ties each preview to its row.
                            .SetData(XI, 1, Format(XI + 1, "##############0"), True)
                            Dim DateiPfad As String = CStr(Grid_Dummy.GetData(XI, 0))
                            Dim NeuerOrdnerPfad As String = GB_Helper.GBFF.FolderNameFromFilename(DateiPfad)

                            'Nur Ordner:
                            NeuerOrdnerPfad = Microsoft.VisualBasic.Right(NeuerOrdnerPfad, Len(NeuerOrdnerPfad) - 2)
                            If Microsoft.VisualBasic.Right(NeuerOrdnerPfad, 1) <> "\" Then NeuerOrdnerPfad &= "\"

                            Dim NeueDatei As String = GB_Helper.GBFF.FilenameOnly(DateiPfad, False)
                            Dim NeueDateiEndung As String = ""
                            Dim NamensTeile() As String
                            NamensTeile = Split(NeueDatei, ".")
                            ' The extension is the text after the last dot, lowercased. A name
                            ' without a dot gives one split part, so "README" gets the extension
                            ' "readme".
                            If NamensTeile.Length > 0 Then NeueDateiEndung = Trim(LCase(NamensTeile(UBound(NamensTeile))))

                            .SetData(XI, 2, NeuerOrdnerPfad, True)
                            .SetData(XI, 3, NeueDatei, True)
                            .SetData(XI, 4, NeueDateiEndung, True)
                            .SetData(XI, 5, Format(Val(CStr(Grid_Dummy.GetData(XI, 1))), "##############0"), True)

                            'Attribute:
                            Dim TempStr As String = ""
                            ' Attribute letters are added in a fixed order, A D H R S C, from
                            ' columns 6 to 11. "D" cannot appear, because directory rows were
                            ' removed above.
                            If Val(CStr(Grid_Dummy.GetData(XI, 6))) = 1 Then TempStr &= "A" 'Archivbit
                            If Val(CStr(Grid_Dummy.GetData(XI, 7))) = 1 Then TempStr &= "D" 'Verzeichnis
                            If Val(CStr(Grid_Dummy.GetData(XI, 8))) = 1 Then TempStr &= "H" 'Versteckt
                            If Val(CStr(Grid_Dummy.GetData(XI, 9))) = 1 Then TempStr &= "R" 'Schreibgeschützt
                            If Val(CStr(Grid_Dummy.GetData(XI, 10))) = 1 Then TempStr &= "S" 'System
                            If Val(CStr(Grid_Dummy.GetData(XI, 11))) = 1 Then TempStr &= "C" 'Komprimiert

                            .SetData(XI, 6, TempStr, True)

                            'Datum + Uhrzeit -> LastWrite:
                            Dim TmpArr() As String = Split(CStr(Grid_Dummy.GetData(XI, 5)), " ")
                            If TmpArr.Length = 2 Then
                                While Len(TmpArr(1)) < 8 'Immer auf 8 Zeichen (00:00:00) auffüllen
                                    TmpArr(1) = "0" & TmpArr(1)
                                End While

                                If Len(TmpArr(0)) <> 10 Then 'Datum mit zweistelliger Jahreszahl
                                    Dim TmpArr2() As String
                                    TmpArr2 = Split(TmpArr(0), ".")
                                    If Val(TmpArr2(2)) < 1900 Then
                                        If Val(TmpArr2(2)) >= 80 Then
                                            TmpArr2(2) = "19" & TmpArr2(2).ToString
                                        Else
                                            TmpArr2(2) = "20" & TmpArr2(2).ToString
                                        End If
                                    End If
                                    TmpArr(0) = Format(Val(TmpArr2(0)), "00") & "." & Format(Val(TmpArr2(1)), "00") & "." & Format(Val(TmpArr2(2)), "0000")
                                End If

                                Dim Archivdatum As Date = Now
                                Try
                                    Archivdatum = New Date(CInt(Val(Mid(TmpArr(0), 7, 4))), CInt(Val(Mid(TmpArr(0), 4, 2))), CInt(Val(Microsoft.VisualBasic.Left(TmpArr(0), 2))), CInt(Val(Microsoft.VisualBasic.Left(TmpArr(1), 2))), CInt(Val(Mid(TmpArr(1), 4, 2))), CInt(Val(Microsoft.VisualBasic.Right(TmpArr(1), 2))), 0, DateTimeKind.Local)
                                Catch ex As Exception
                                End Try
                                .SetData(XI, 7, Datum_zu_AccessString(Archivdatum), True)
                            End If

                            'Dateityp-Informationen:
                            Select Case Trim(LCase(Grid_Dummy.GetData(XI, 14)))
                                Case "pic"
                                    'Bildformate:
                                    .SetData(XI, 8, Format(CInt(Val(CStr(Grid_Dummy.GetData(XI, 16)))), "##############0"), True) 'Breite
                                    .SetData(XI, 9, Format(CInt(Val(CStr(Grid_Dummy.GetData(XI, 17)))), "##############0"), True) 'Hoehe
                                    .SetData(XI, 10, Format(CInt(Val(CStr(Grid_Dummy.GetData(XI, 18)))), "##############0"), True) 'Aufloesung
                                    .SetData(XI, 25, "1", True)
                                Case "mp3"
                                    .SetData(XI, 12, Grid_Dummy.GetData(XI, 23), True)
                                    .SetData(XI, 13, Grid_Dummy.GetData(XI, 24), True)
                                    .SetData(XI, 14, Grid_Dummy.GetData(XI, 26), True)
                                    .SetData(XI, 15, Grid_Dummy.GetData(XI, 25), True)
                                    .SetData(XI, 16, Grid_Dummy.GetData(XI, 28), True)
                                    .SetData(XI, 17, Grid_Dummy.GetData(XI, 27), True)
                                    .SetData(XI, 18, Format(CInt(Val(CStr(Grid_Dummy.GetData(XI, 16)))), "##############0"), True) 'Bitrate
                                    .SetData(XI, 19, Grid_Dummy.GetData(XI, 21), True) 'Duration
                                    .SetData(XI, 25, "1", True)
                                Case "doc", "xls", "txt"
                                    ' Column 16 names a side file in the disk folder, used only
                                    ' when longer than 4 characters. Its text goes to SuchIndex
                                    ' (column 11), and a failed read gives "". The cell is then
                                    ' cleared in Grid_Dummy.
                                    If Grid_Dummy.GetData(XI, 16) <> "" Then
                                        If Len(Grid_Dummy.GetData(XI, 16)) > 4 Then
                                            'Zusatzinfo-Datei übernehmen:
                                            If File.Exists(DiskFile & Grid_Dummy.GetData(XI, 16)) Then
                                                Dim Tmstr As String = ""
                                                Try
                                                    Tmstr = File.ReadAllText(DiskFile & Grid_Dummy.GetData(XI, 16), System.Text.Encoding.Default)
                                                Catch ex As Exception
                                                End Try

                                                Grid_Dummy.SetData(XI, 16, "", True)

                                                .SetData(XI, 11, Tmstr, True)
                                            End If
                                        End If
                                    End If
                            End Select

                            ' Column 15 names a preview file in the disk folder. It is handled
                            ' according to the last four characters of that name.
                            If Grid_Dummy.GetData(XI, 15) <> "" Then
                                Dim VorschauDatei As String = DiskFile & Trim(CStr(Grid_Dummy.GetData(XI, 15)))
                                Dim VorschauEndung As String = LCase(Microsoft.VisualBasic.Right(Trim(CStr(Grid_Dummy.GetData(XI, 15))), 4))
                                Select Case VorschauEndung
                                    Case ".bmp"
                                        'BMP-Datei -> PNG-Dateien
                                        If File.Exists(VorschauDatei) Then
                                            ' A BMP preview becomes two PNGs in folder 1.
                                            ' PrevExist is not set for this case.
                                            AltBMP_zu_neu_PNG(VorschauDatei, DSC3Folder & "1\", Format(XI + 1, "##############0"))
                                        End If
                                    Case ".xls"
                                        If File.Exists(VorschauDatei) Then
                                            With Grid_XLS2XLSX
                                                .Rows.Fixed = 0
                                                .Rows.Count = 0
                                                .Cols.Fixed = 0
                                                .Cols.Count = 26
                                                .Clear(ClearFlags.All)
                                                For ColKat As Integer = 0 To .Cols.Count - 1
                                                    .Cols(ColKat).DataType = GetType(String)
                                                Next
                                                Try
                                                    .LoadGrid(VorschauDatei, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                                                Catch ex As Exception
                                                End Try

                                                ' If the loaded sheet has an empty top-left cell,
                                                ' "A" to its right and "1" below it, the first row
                                                ' and first column are removed before saving.
                                                If .Rows.Count > 1 AndAlso .Cols.Count > 1 AndAlso (.GetData(0, 0) = "" And .GetData(0, 1) = "A" And .GetData(1, 0) = "1") Then
                                                    .Rows.Remove(0)
                                                    .Cols.Remove(0)
                                                End If
                                                Try
                                                    ' PrevExist (column 24) is set only when the .xlsx
                                                    ' was actually written to folder 3.
                                                    .SaveExcel(DSC3Folder & "3\" & Format(XI + 1, "##############0") & ".xlsx", "Vorschau", FileFlags.AsDisplayed Or FileFlags.OpenXml)
                                                    Grid_Dummy2.SetData(XI, 24, "1", True)
                                                Catch ex As Exception
                                                End Try
                                            End With
                                        End If
                                    Case ".doc"
                                        If File.Exists(VorschauDatei) Then
                                            With TextControl1
                                                Try
                                                    ' TextControl1 turns a .doc into a .docx in folder
                                                    ' 3. Load errors are swallowed, so the save still
                                                    ' runs with whatever the control holds after the
                                                    ' reset.
                                                    .ResetContents()
                                                Catch ex As Exception
                                                End Try
                                                .Text = ""
                                                Try
                                                    .Load(VorschauDatei, TXTextControl.StreamType.MSWord)
                                                Catch ex As Exception
                                                End Try
                                                Try
                                                    .Save(DSC3Folder & "3\" & Format(XI + 1, "##############0") & ".docx", TXTextControl.StreamType.WordprocessingML)

                                                    Grid_Dummy2.SetData(XI, 24, "1", True)
                                                Catch ex As Exception
                                                End Try
                                            End With
                                        End If
                                    Case ".txt"
                                        If File.Exists(VorschauDatei) Then
                                            'Datei als UNICODE wegschreiben:
                                            Dim VorschauText As String = File.ReadAllText(VorschauDatei, System.Text.Encoding.Default)
                                            File.WriteAllText(DSC3Folder & "3\" & Format(XI + 1, "##############0") & LCase(Microsoft.VisualBasic.Right(Trim(CStr(Grid_Dummy.GetData(XI, 15))), 4)), VorschauText, System.Text.Encoding.Unicode)
                                            .SetData(XI, 24, "1", True)
                                        End If
                                    Case Else
                                        If File.Exists(VorschauDatei) Then
                                            Try
                                                ' Any other preview is copied as it is, keeping its
                                                ' four-character ending.
                                                File.Copy(VorschauDatei, DSC3Folder & "3\" & Format(XI + 1, "##############0") & LCase(Microsoft.VisualBasic.Right(Trim(CStr(Grid_Dummy.GetData(XI, 15))), 4)), True)
                                                .SetData(XI, 24, "1", True)
                                            Catch ex As Exception
                                            End Try
                                        End If
                                End Select
                            End If
                        Next
                    End With
                Else
                    'AudioCD
                    If File.Exists(DiskFile & "AudioCD.xls") Then
                        With Grid_Dummy
                            .Rows.Fixed = 0
                            .Rows.Count = 0
                            .Cols.Fixed = 0
                            .Cols.Count = 0
                            .Clear(ClearFlags.All)
                            For ColKat As Integer = 0 To .Cols.Count - 1
                                .Cols(ColKat).DataType = GetType(String)
                            Next
                            Try
                                .LoadGrid(DiskFile & "AudioCD.xls", FileFormatEnum.Excel, FileFlags.None)
                            Catch ex As Exception
                            End Try
                        End With

                        With Grid_Dummy2
                            .Rows.Fixed = 0
                            .Rows.Count = 0
                            .Cols.Fixed = 0
                            .Cols.Count = 26
                            .Clear(ClearFlags.All)
                            For ColKat As Integer = 0 To .Cols.Count - 1
                                .Cols(ColKat).DataType = GetType(String)
                            Next

                            For XI As Integer = 0 To Grid_Dummy.Rows.Count - 1
                                'Tracks in die Spalten 20..22 übernehmen:
                                If Grid_Dummy.GetData(XI, 0) <> "" Then
                                    .AddItem(Grid_DiskList.GetData(I, 0) + vbTab + Format(XI + 1, "########0") + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + Format(XI + 1, "########0") + vbTab + Grid_Dummy.GetData(XI, 1) + " / " + Grid_Dummy.GetData(XI, 2) + vbTab + Grid_Dummy.GetData(XI, 3))
                                End If
                            Next
                        End With
                    Else
                        ' With neither FileFolder.txt nor AudioCD.xls, the disk database gets no
                        ' DiskFiles rows.
                        Grid_Dummy2.Rows.Count = 0
                    End If
                End If

                'Disk-Datenbank aus Vorlage erstellen:
                Dim DSCDB As String = WP_Module1.GlobalSettings.Ordner_Datenbank & Grid_DiskList.GetData(I, 0) & ".dscdb"
                Try
                    File.Delete(GB_Helper.SessionTemp & "Disk.dscdb")
                Catch ex As Exception
                End Try
                WP_Module1.WP.Entpacke_AusTools("Disk.dscdb", GB_Helper.SessionTemp, False, False)

                'Dest weg:
                Try
                    File.Delete(DSCDB)
                Catch ex As Exception
                End Try

                'Neu erstellen:
                File.Move(GB_Helper.SessionTemp & "Disk.dscdb", DSCDB)

                ' The connection string for this disk's database is made by replacing the %DB%
                ' placeholder with the new file path.
                Dim DC3diskConstring As String = Replace(Files_oConnConStr, "%DB%", DSCDB)
                Dim DC3diskConnect As New OleDbConnection(DC3diskConstring)
                Dim DC3diskCommand As New OleDbCommand
                DC3diskCommand.Connection = DC3diskConnect

                DC3diskConnect.Open()

                ProgressBar2.Value = 0
                With Grid_Dummy2
                    For XI As Integer = 0 To .Rows.Count - 1
                        ' Each row is inserted at once on this disk's open connection. These calls
                        ' have no Try, unlike the library inserts at the end.
                        Dim TmpString As String = "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Groesse, Attr, LastWrite, PicW, PicH, PicRes, SuchIndex, ID3Album, ID3Artist, ID3Genre, ID3Title, ID3Track, ID3Year, ID3Bitrate, ID3Duration, ACTrackNo, ACTitle, ACDuration, Notiz, PrevExist, MInfo) VALUES ('" & CStr(.GetData(XI, 0)) & "'"
                        For XI2 As Integer = 1 To .Cols.Count - 1

                            Select Case XI2
                                ' Numeric columns here are 1, 5, 8, 9, 10, 18, 20, 24 and 25.
                                ' Column 7 is a date literal. SuchIndex (column 11) and Notiz
                                ' (column 23) may be up to 60000 characters.
                                Case 1, 5, 8, 9, 10, 18, 20, 24, 25
                                    TmpString &= ", " & GB_Helper.GBDB.ZahlzuDBstring(GB_Helper.GBDB.TextzuZahl(CStr(.GetData(XI, XI2))))
                                Case 7
                                    If CStr(.GetData(XI, XI2)) = "" Then
                                        TmpString &= ", #01/01/1001 00:00:00#"
                                    Else
                                        TmpString &= ", " & CStr(.GetData(XI, XI2))
                                    End If
                                Case 11, 23
                                    TmpString &= ", '" & Remove_Sonderzeichen(CStr(.GetData(XI, XI2)), True, 60000, False) & "'"
                                Case Else
                                    TmpString &= ", '" & Remove_Sonderzeichen(CStr(.GetData(XI, XI2)), True, 250, False) & "'"
                            End Select
                        Next
                        TmpString &= ")"
                        DC3diskCommand.CommandText = TmpString
                        DC3diskCommand.ExecuteNonQuery()

                        Dim Fortschritt As Integer = CInt((XI / .Rows.Count) * 100)
                        If Fortschritt > ProgressBar2.Value Then
                            ProgressBar2.Value = Fortschritt
                            ProgressBar2.Refresh()
                        End If
                    Next
                End With

                'Ordnernotizen übernehmen:
                'ORDNER [tab] NOTIZ [cr/lf]
                If File.Exists(DiskFile & "FolderNotes.txt") Then
                    ' FolderNotes.txt has lines "folder TAB note". The first Replace turns CR+"a_"
                    ' into CRLF+"a_". The second then turns any LF+"a_" into CRLF+"a_", which
                    ' leaves an extra CR in front of existing CRLF breaks. A final CRLF is
                    ' appended.
                    Dim ONotiz As String = File.ReadAllText(DiskFile & "FolderNotes.txt", System.Text.Encoding.Default)

                    'Zeilenumbrüche vereinheitlichen
                    ONotiz = Replace(ONotiz, Chr(13) & "a_", Chr(13) & Chr(10) & "a_")
                    ONotiz = Replace(ONotiz, Chr(10) & "a_", Chr(13) & Chr(10) & "a_")
                    ONotiz &= Chr(13) & Chr(10)

                    Dim Line1() As String = Split(ONotiz, vbCrLf)
                    Dim Line2() As String
                    For I1 As Integer = 0 To UBound(Line1)
                        Line2 = Split(Line1(I1), Chr(9)) 'Tab-Trennzeichen
                        If UBound(Line2) >= 1 Then
                            ' Removes the stray CR or LF left at the end of a note by the
                            ' normalising above.
                            While Microsoft.VisualBasic.Right(Line2(1), 1) = Chr(13) Or Microsoft.VisualBasic.Right(Line2(1), 1) = Chr(10)
                                Line2(1) = Microsoft.VisualBasic.Left(Line2(1), Len(Line2(1)) - 1)
                            End While
                            If Trim(Line2(1)) <> "" Then
                                'Ordner verkürzen:
                                Dim Intro As String = Trim(Line2(1))
                                Dim Ordner As String = Trim(Line2(0))
                                Dim div1 As Integer = InStr(Ordner, "\")
                                ' Keeps everything after the first backslash, so
                                ' "a_Disk1.EVLATRO\Docs\Old" becomes "\Docs\Old\". With no
                                ' backslash, div1 is 0 and the whole text is wrapped in
                                ' backslashes.
                                Ordner = "\" & Microsoft.VisualBasic.Right(Ordner, Len(Ordner) - div1) & "\"

                                ' One OrdnerNotizen row per non-empty note, written immediately to
                                ' this disk's database.
                                Dim TmpString As String = "INSERT INTO OrdnerNotizen (DiskID, Ordner, Notiz) VALUES ('" & CStr(Grid_DiskList.GetData(I, 0)) & "', '"
                                TmpString &= Remove_Sonderzeichen(Ordner, True, 254, False) & "', '" & Remove_Sonderzeichen(Intro, True, 60000, False) & "')"
                                DC3diskCommand.CommandText = TmpString
                                DC3diskCommand.ExecuteNonQuery()
                            End If
                        End If
                    Next
                End If

                DC3diskConnect.Close()
                DC3diskConnect.Dispose()

                'Erweiterungsarchive erstellen:
                ProgressBar2.Value = 0
                Dim KopierArr() As String
                KopierArr = Directory.GetFiles(DSC3Folder & "1\", "*.*", IO.SearchOption.TopDirectoryOnly)
                If KopierArr.Length > 0 Then
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                    ' The archive is named <DiskID>.DSC3extended1 in the database folder and uses
                    ' the module's compression and encryption settings. Files are added flat.
                    ' Changes are collected between BeginUpdate and EndUpdate and written as one
                    ' update.
                    Dim typo As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(WP_Module1.GlobalSettings.Ordner_Datenbank & CStr(Grid_DiskList.GetData(I, 0)) & ".DSC3extended1"))
                    With typo
                        .BeginUpdate()
                        .AllowSpanning = False
                        .DefaultCompressionLevel = WP_Module1.DSC3Extended_CompressionLevel
                        .DefaultCompressionMethod = WP_Module1.DSC3Extended_CompressionMethod
                        .DefaultEncryptionMethod = WP_Module1.DSC3Extended_EncryptionMethod
                        .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
                        .DefaultEncryptionStrength = 256

                        .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
                        ' A new archive file is created when none exists yet; an existing one is
                        ' updated.
                        If Not .Exists Then .Create()
                        For XI As Integer = 0 To UBound(KopierArr)
                            Dim Fortschritt As Integer = CInt((XI / Math.Max(1, UBound(KopierArr))) * 100)
                            If Fortschritt > ProgressBar2.Value Then
                                ProgressBar2.Value = Fortschritt
                                ProgressBar2.Refresh()
                            End If

                            Dim df As New Xceed.FileSystem.DiskFile(KopierArr(XI))
                            Try
                                ' A file that cannot be added is skipped and the rest are still
                                ' added.
                                df.CopyTo(typo, True)
                            Catch ex As Exception

                            End Try
                        Next

                        .EndUpdate()
                    End With
                End If

                ProgressBar2.Value = 0
                KopierArr = Directory.GetFiles(DSC3Folder & "2\", "*.*", IO.SearchOption.TopDirectoryOnly)
                If KopierArr.Length > 0 Then
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                    ' Same steps for folder 2 (icons and Folder.lst), written to
                    ' <DiskID>.DSC3extended2.
                    Dim typo2 As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(WP_Module1.GlobalSettings.Ordner_Datenbank & CStr(Grid_DiskList.GetData(I, 0)) & ".DSC3extended2"))
                    With typo2
                        .BeginUpdate()
                        .AllowSpanning = False
                        .DefaultCompressionLevel = WP_Module1.DSC3Extended_CompressionLevel
                        .DefaultCompressionMethod = WP_Module1.DSC3Extended_CompressionMethod
                        .DefaultEncryptionMethod = WP_Module1.DSC3Extended_EncryptionMethod
                        .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
                        .DefaultEncryptionStrength = 256

                        .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
                        If Not .Exists Then .Create()
                        For XI As Integer = 0 To UBound(KopierArr)
                            Dim Fortschritt As Integer = CInt((XI / Math.Max(1, UBound(KopierArr))) * 100)
                            If Fortschritt > ProgressBar2.Value Then
                                ProgressBar2.Value = Fortschritt
                                ProgressBar2.Refresh()
                            End If

                            Dim df As New Xceed.FileSystem.DiskFile(KopierArr(XI))
                            Try
                                df.CopyTo(typo2, True)
                            Catch ex As Exception
                            End Try
                        Next

                        .EndUpdate()
                    End With
                End If

                ProgressBar2.Value = 0
                KopierArr = Directory.GetFiles(DSC3Folder & "3\", "*.*", IO.SearchOption.TopDirectoryOnly)
                If KopierArr.Length > 0 Then
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                    ' Same steps for folder 3 (converted previews), written to
                    ' <DiskID>.DSC3extended3.
                    Dim typo3 As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(WP_Module1.GlobalSettings.Ordner_Datenbank & CStr(Grid_DiskList.GetData(I, 0)) & ".DSC3extended3"))
                    With typo3
                        .BeginUpdate()
                        .AllowSpanning = False
                        .DefaultCompressionLevel = WP_Module1.DSC3Extended_CompressionLevel
                        .DefaultCompressionMethod = WP_Module1.DSC3Extended_CompressionMethod
                        .DefaultEncryptionMethod = WP_Module1.DSC3Extended_EncryptionMethod
                        .DefaultEncryptionPassword = "<ARCHIVE_PASSWORD>"
                        .DefaultEncryptionStrength = 256

                        .TempFolder = New Xceed.FileSystem.DiskFolder(GB_Helper.SessionTemp & "tmp\")
                        If Not .Exists Then .Create()
                        For XI As Integer = 0 To UBound(KopierArr)
                            Dim Fortschritt As Integer = CInt((XI / Math.Max(1, UBound(KopierArr))) * 100)
                            If Fortschritt > ProgressBar2.Value Then
                                ProgressBar2.Value = Fortschritt
                                ProgressBar2.Refresh()
                            End If

                            Dim df As New Xceed.FileSystem.DiskFile(KopierArr(XI))
                            Try
                                df.CopyTo(typo3, True)
                            Catch ex As Exception
                            End Try
                        Next

                        .EndUpdate()
                    End With
                End If

                Dim Fortschritt2 As Single = CType(((I / Grid_Index.Rows.Count) * 57) + 33, Single)
                If CInt(Fortschritt2) > ProgressBar1.Value Then
                    ProgressBar1.Value = CInt(Fortschritt2)
                    ProgressBar1.Text = Format(Fortschritt2, "##0") & "%..."
                    My.Application.DoEvents()
                End If
            Next
        End If

        ProgressBar2.Visible = False
        ProgressBar1.Value = 90
        ProgressBar1.Text = "90%..."
        My.Application.DoEvents()

        'In die Bibliothek schreiben:
        Dim ZielDBConnect As New OleDbConnection(oConnConStr)
        Dim ZielDBCommand As New OleDbCommand
        ZielDBCommand.Connection = ZielDBConnect
        ZielDBConnect.Open()

        For I As Integer = 0 To SQLList.Count - 1
            ZielDBCommand.CommandText = CStr(SQLList(I))
            Try
                ZielDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Maps the statement index onto the 90 to 99 range of the bar.
            Dim XXX As Integer = CInt((I / SQLList.Count) * 9) + 90
            If XXX > ProgressBar1.Value Then
                ProgressBar1.Value = XXX
                ProgressBar1.Text = Format(XXX, "##0") & "%..."
                ProgressBar1.Refresh()
            End If
        Next
        ZielDBConnect.Close()
        ZielDBConnect.Dispose()

        ProgressBar1.Value = 99
        ProgressBar1.Text = GB_Helper.LangTxt(1241)
        My.Application.DoEvents()

        ' Categories are reloaded after the inserts, so new ones appear in the main form. The
        ' flags after it are then raised for catalog info and 16-pixel icons.
        frmMain.Kategorien_Laden()

        'Katalog-Infos und 16er Bilder neu erstellen lassen
        JetztDBInfoErstellen = True
        WP.RenewImageListKeys()
        JetztSysIconsPreload = True
        JetztZaehlen = True
        Jetzt_16erIconsExtrahieren = True

        'List.lst-Austauschdatei erstellen:
        Dim ExchangeFile As String = GB_Helper.SessionTemp & "{kc" & Guid.NewGuid.ToString & "}\"
        GB_Helper.GBFF.MakeDir(ExchangeFile)
        Dim DiskList As String = TempOrdner & "|" & vbCrLf
        Try
            File.WriteAllText(ExchangeFile & "List.lst", DiskList, System.Text.Encoding.Unicode)
        Catch ex As Exception
        End Try

        'Hilfsprogramm entpacken und starten
        If File.Exists(GB_Helper.Arbeitspfad & "Tools3.cto") Then
            Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
            Dim typo As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GB_Helper.Arbeitspfad & "Tools3.cto"))
            With typo
                .BeginUpdate()
                .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                Dim SourceFiles() As Xceed.FileSystem.AbstractFile = .GetFiles(True, "*.*")
                For I As Integer = 0 To UBound(SourceFiles)
                    Try
                        SourceFiles(I).CopyTo(New Xceed.FileSystem.DiskFolder(ExchangeFile), True)
                    Catch ex As Exception
                    End Try
                Next
                .EndUpdate()
            End With
        End If
        Try
            Process.Start(ExchangeFile & "KC.exe")
        Catch ex As Exception

        End Try

        ProgressBar1.Value = 100
        ProgressBar1.Text = "Import abgeschlossen."
        My.Application.DoEvents()

        ' If notebooks were found, their names are shown between two language texts; otherwise a
        ' plain completion message appears.
        If KateListString = "" Then
            GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1242), GB_Helper.LangTxt(1243), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        Else
            GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1244) & KateListString & GB_Helper.LangTxt(1245), GB_Helper.LangTxt(1246), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        End If
        Me.Close()
    End Sub

    Private Sub frm_Import_DSC2_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        ' Runs after each move and keeps the form within the visible screen area.
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        WP.HilfeOeffnen("DSC2_Import")
    End Sub

    ''' <summary>
    ''' Every visible caption comes from the language table by number. Both picker buttons share
    ''' text 1226.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = GB_Helper.LangTxt(1220)
        LabelX1.Text = GB_Helper.LangTxt(1221)
        chk_DBImport.Text = GB_Helper.LangTxt(1222)
        LabelX2.Text = GB_Helper.LangTxt(1223)
        chk_BackupImport.Text = GB_Helper.LangTxt(1224)
        LabelX3.Text = GB_Helper.LangTxt(1225)
        txt_DSC2Backup.ButtonCustom.Text = GB_Helper.LangTxt(1226)
        txt_DSC2Ordner.ButtonCustom.Text = GB_Helper.LangTxt(1226)

        ProgressBar1.Text = GB_Helper.LangTxt(1227)
        ProgressBar2.Text = GB_Helper.LangTxt(1227)
        btn_Schliessen.Text = GB_Helper.LangTxt(1228)
        btn_OK.Text = GB_Helper.LangTxt(1)
    End Sub
End Class
