' Backs up the database files into one compressed archive chosen by the user. Loading shows the
' settings panel and starts a one-shot timer. That timer collects the main database file plus the
' per-disk files named in DiskList, sums their sizes, and shows size and duration estimates from
' the stored compression factor and ms-per-MB rate. Start switches to the progress panel and fires
' a second one-shot timer, which empties the UNC table, packs each listed file, restores the UNC
' rows, and then either stores new rates or deletes the partial archive. The cancel button's
' Enabled state is the shared cancel flag read by the packing loop, and packer progress events
' drive the bar, labels and title.
Imports GB_Helper.GBFunc
Imports GB_Helper.GBFF
Imports GB_Helper.GBBinFiles


Public Class frm_Backup

    Private Sub frm_Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(604, 390)

        ' Font scaling is adjusted only when the font height lies outside 14 to 16.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            SchriftGroesseAnpassen(Me)
        End If
        Me.Panel2.Visible = True
        Me.Panel3.Visible = False
        Me.CenterToParent()

        setLangTexte()

        ' The slow database and file scan runs in the timer tick so the form can appear first.
        tmr_Load.Enabled = True
    End Sub

    ' Variablen für Kopiervorgang

    Dim Arr_FileList As New ArrayList
    ''' <summary>
    ''' Total bytes of all listed files, used as the denominator for progress and for the measured
    ''' compression factor.
    ''' </summary>
    Dim FullSize As Double
    Private WithEvents m_events As New Xceed.Zip.ZipEvents
    ''' <summary>
    ''' Bytes of files fully packed before the current one; the progress handler adds the current
    ''' file's processed bytes to it.
    ''' </summary>
    Dim BytesGepackt As Double
    ''' <summary>
    ''' Start time of the packing run, in the seconds-based serial form returned by TimeToSerialNow.
    ''' </summary>
    Dim TSstart As Double
    Dim ZipperBackup As Xceed.Zip.ZipArchive

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabling first makes this tick run exactly once per enable.
        tmr_Load.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()

        Dim Arr_Disks As New ArrayList


        ' DiskList aus DB lesen
        Dim conConnection As New OleDb.OleDbConnection(oConnConStr)
        Dim objCommand As New OleDb.OleDbCommand()
        objCommand.Connection = conConnection
        Dim objReader As OleDb.OleDbDataReader = Nothing

        objCommand.CommandText = "SELECT DiskID FROM DiskList"

        conConnection.Open()

        ' Execute the command and create a DataReader (objReader)
        objReader = objCommand.ExecuteReader()

        Dim strReadedValue As String

        ' Read the current record
        Do While objReader.Read()
            strReadedValue = objReader.GetString(objReader.GetOrdinal("DiskID"))
            ' Empty DiskID values are skipped, so they add no file names.
            If strReadedValue <> "" Then
                Arr_Disks.Add(strReadedValue)
            End If
        Loop

        objReader.Close()
        conConnection.Close()

        conConnection.Dispose()


        ' OK, now i have a lot of Filenames in arr_Disks( ), without .dscdb
        ' now fill arr with all Files
        Dim FSize As Double = 0

        Arr_FileList = New ArrayList
        ' The main database file is always listed first; FileInfo.Length throws if it is missing.
        Arr_FileList.Add(GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb")
        FSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb").Length

        ' For each disk ID, up to four files are added (.dscdb and three .DSC3extended parts),
        ' each only if it exists, and its length is added to the running total.
        For i As Integer = 0 To Arr_Disks.Count - 1
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".dscdb") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".dscdb")
                FSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".dscdb").Length
            End If

            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended1") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended1")
                FSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended1").Length
            End If
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended2") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended2")
                FSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended2").Length
            End If
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended3") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended3")
                FSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & Arr_Disks(i) & ".DSC3extended3").Length
            End If

        Next

        ' OK, All DB-Files are in the Arr_FileList
        '  Check if LastCompFakt in a usefull Range
        If CUsettings.Datensicherung.LastCompFakt < 1 Then CUsettings.Datensicherung.LastCompFakt = 85
        ' Together with the check above, a factor outside 1 to 100 falls back to 85.
        If CUsettings.Datensicherung.LastCompFakt > 100 Then CUsettings.Datensicherung.LastCompFakt = 85

        ' A stored rate outside 2 to 30000 ms per MB falls back to 500.
        If CUsettings.Datensicherung.msPerMB < 2 Then CUsettings.Datensicherung.msPerMB = 500
        If CUsettings.Datensicherung.msPerMB > 30000 Then CUsettings.Datensicherung.msPerMB = 500

        FullSize = FSize

        ' Estimated archive size is total size times the factor in percent, e.g. 200 MB at 85
        ' gives 170 MB.
        LabelX1.Text = LangTxt(1062) & " <b>" & WP.FormatSpeicherplatz(FSize * (CUsettings.Datensicherung.LastCompFakt / 100), "#") & "</b>"

        ' Estimated duration in seconds is MB times ms-per-MB divided by 1000, e.g. 200 MB at 500
        ' ms/MB gives 100 seconds.
        LabelX9.Text = LangTxt(1063) & " <b>" & SekundenZuMinutenSekunden((FullSize / 1024 / 1024) * (CUsettings.Datensicherung.msPerMB / 1000)) & "</b>"

        ' With no stored target, the user's personal folder is used; a trailing backslash is then
        ' ensured so plain concatenation builds a valid path.
        If CUsettings.Datensicherung.BackupFolder = "" Then CUsettings.Datensicherung.BackupFolder = GB_Helper.Folders.Current_User.Personal

        ' bei neuem Ziel[backupfolder] muss auch als Dateiname neu vorgeschlagen werden
        If Microsoft.VisualBasic.Right(CUsettings.Datensicherung.BackupFolder, 1) <> "\" Then CUsettings.Datensicherung.BackupFolder &= "\"

        ' The proposed name carries the current date and time, passed through ErstellDateiname,
        ' and the .DSC3Backup extension.
        Dim newFilenamex As String = CUsettings.Datensicherung.BackupFolder & "EvlaTro v3 Backup " & _
                                                    ErstellDateiname(Format(Now, "g"), 61, True) & _
                                                    ".DSC3Backup"

        txt_Dateiname.Text = newFilenamex

        Me.ControlBox = True
        txt_Dateiname.Enabled = True
        btn_Abbrechen.Enabled = True
        btn_BrowseFile.Enabled = True

        Me.CancelButton = btn_Abbrechen

        ' Selection and focus failures are ignored so setup still finishes and the cursor is
        ' reset.
        Try
            txt_Dateiname.SelectAll()
        Catch ex As Exception
        End Try
        Try
            btn_BrowseFile.Focus()
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txt_Dateiname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Dateiname.TextChanged
        ' Start is enabled only when the trimmed name is longer than three characters.
        btn_Start.Enabled = (Len(Trim(txt_Dateiname.Text)) > 3)
    End Sub

    Private Sub btn_BrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BrowseFile.Click

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "DSC3Backup"
            .FileName = FilenameOnly(txt_Dateiname.Text, False)
            .Filter = LangTxt(1064) & "|*.DSC3Backup"
            .InitialDirectory = FolderNameFromFilename(txt_Dateiname.Text)
            .OverwritePrompt = True
            .Title = LangTxt(1065)

            If .ShowDialog(Me) = DialogResult.OK AndAlso .FileName <> "" Then
                txt_Dateiname.Text = .FileName
                ' The last 11 characters are compared case-insensitively, so an existing
                ' .DSC3Backup extension in any case is not appended twice.
                If Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Right(txt_Dateiname.Text, 11)) <> ".dsc3backup" Then
                    txt_Dateiname.Text &= ".DSC3Backup"
                End If
            End If

        End With
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to the compact progress layout, makes the cancel button the live cancel flag and
    ''' hides the close box so the run can only be stopped through it.
    ''' </summary>
    Private Sub btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Start.Click
        ' form vergrößern, Panel2/3 ein/aus
        Me.Size = New Size(456, 210)
        Panel2.Visible = False
        Panel3.Visible = True
        Panel3.Dock = DockStyle.Fill

        btn_SicherungAbbrechen.Enabled = True
        Me.ControlBox = False


        ProgressBarX2.Value = 0
        tmr_Sicherung.Enabled = True ' fileCopy aufruf
    End Sub

    ''' <summary>
    ''' Disabling the button is the whole cancel signal; the packing loop checks Enabled and stops
    ''' at the next check.
    ''' </summary>
    Private Sub btn_SicherungAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SicherungAbbrechen.Click
        btn_SicherungAbbrechen.Enabled = False
    End Sub


    Private Sub tmr_Sicherung_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Sicherung.Tick
        tmr_Sicherung.Enabled = False

        Dim UNC_Liste As New ArrayList
        ' Files whose packing threw are collected here; any entry makes the run count as failed.
        Dim falsche_dateien As New ArrayList
        Dim conConnection As New OleDb.OleDbConnection(oConnConStr)
        Try
            Dim objCommand As New OleDb.OleDbCommand()
            objCommand.Connection = conConnection
            Dim objReader As OleDb.OleDbDataReader = Nothing

            conConnection.Open()


            ' UNC rows are read into memory and the table is emptied before packing, so the files
            ' are packed while it holds no rows.
            objCommand.CommandText = "SELECT Computer, LastContact FROM UNC"

            ' Execute the command and create a DataReader (objReader)
            objReader = objCommand.ExecuteReader()


            Dim id As Integer = 0


            ' Read the current record
            Do While objReader.Read()
                ' Rows are renumbered from 1 in read order, and these numbers become the IDs on
                ' reinsertion.
                id += 1

                ' we need : Computer, LasteC, 
                UNC_Liste.Add(New Object() {id, _
                              objReader.GetString(objReader.GetOrdinal("Computer")), _
                              Format(objReader.GetValue(objReader.GetOrdinal("LastContact")), "########0")})
            Loop

            objReader.Close()

            objCommand.CommandText = "DELETE FROM UNC"
            objCommand.ExecuteNonQuery()
            Try

                conConnection.Close()


                ' The chosen folder is stored before packing, so the next backup proposes the same
                ' location even if this one fails.
                CUsettings.Datensicherung.BackupFolder = FolderNameFromFilename(txt_Dateiname.Text)
                WP.Save_CU_Settings("")

                BytesGepackt = 0
                TSstart = TimeToSerialNow()

                ' Delete File if exists
                Try
                    ' An existing archive at the target is removed first so a fresh one is built;
                    ' a failed delete is ignored.
                    IO.File.Delete(txt_Dateiname.Text)
                Catch ex As Exception
                End Try

                ' create zipfile
                Xceed.Zip.Licenser.LicenseKey = "<XCEED-ZIP-LICENSE-KEY>"
                ZipperBackup = New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(txt_Dateiname.Text))
                With ZipperBackup
                    ' Changes are batched between BeginUpdate and EndUpdate, with no spanning and
                    ' the highest compression level.
                    .BeginUpdate()

                    .AllowSpanning = False
                    .DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Highest
                    .DefaultCompressionMethod = Xceed.Compression.CompressionMethod.Deflated64

                    If Not .Exists Then
                        .Create()
                    End If

                    ' do it...
                    Dim BytesGepackt As Double = 0
                    For i As Integer = 0 To Arr_FileList.Count - 1
                        ' DoEvents lets a click on the cancel button be processed between files.
                        My.Application.DoEvents()
                        BytesGepackt += New IO.FileInfo(Arr_FileList(i)).Length

                        If btn_SicherungAbbrechen.Enabled = False Then Exit For

                        ' create item , 
                        Dim oItem As New Xceed.FileSystem.DiskFile(Arr_FileList(i))
                        Try
                            ' Each file is copied into the archive root, with m_events receiving
                            ' its progress events.
                            oItem.CopyTo(m_events, "Packen", .RootFolder, True)
                        Catch ex As Exception
                            falsche_dateien.Add(Arr_FileList(i))
                        End Try
                        Me.BytesGepackt = BytesGepackt

                        If btn_SicherungAbbrechen.Enabled = False Then Exit For
                    Next
                    ' Any failed file marks the run as not completed, leading to deletion and the
                    ' error message below.
                    If falsche_dateien.Count > 0 Then btn_SicherungAbbrechen.Enabled = False

                    .EndUpdate()
                End With

            Finally
                ' The Finally puts the saved UNC rows back even when packing throws, using
                ' parameterized inserts.
                conConnection.Open()
                Me.Text = LangTxt(1050)
                For i As Integer = 0 To UNC_Liste.Count - 1
                    Dim uncWerte As Object() = CType(UNC_Liste(i), Object())
                    objCommand.CommandText = "INSERT INTO UNC (ID, Computer, LastContact) VALUES (?, ?, ?)"
                    objCommand.Parameters.Clear()
                    objCommand.Parameters.AddWithValue("@ID", uncWerte(0))
                    objCommand.Parameters.AddWithValue("@Computer", uncWerte(1))
                    objCommand.Parameters.AddWithValue("@LastContact", uncWerte(2))
                    objCommand.ExecuteNonQuery()
                Next
                conConnection.Dispose()
            End Try
        Finally
            conConnection.Dispose()
        End Try

        LabelX10.Text = LangTxt(1066)

        ' Enabled still being True means the run was not cancelled and every file was packed.
        If btn_SicherungAbbrechen.Enabled = True Then
            ' find the size of the zip
            ' aktuelle Größe der packdatei herausfinden!
            Dim oFI As New IO.FileInfo(txt_Dateiname.Text)
            Dim pdz_size As Double = oFI.Length

            CUsettings.Datensicherung.LastCompFakt = CInt((pdz_size / FullSize) * 100)
            ' CU msPerMB korrigieren
            ' die SichereDatei muss mind 100 MB groß sein...
            If FullSize > (100 * 1024 * 1024) Then
                Dim Zeitbedarf_in_ms As Double = (TimeToSerialNow() - TSstart) * 1000
                ' Milliseconds divided by MB, rounded, plus one; e.g. 60 s for 150 MB gives 400 +
                ' 1 = 401.
                Dim CU_msPerMB As Double = Math.Round((Zeitbedarf_in_ms) / ((FullSize / 1024) / 1024), 0) + 1
                CUsettings.Datensicherung.msPerMB = CU_msPerMB
            End If

            WP.Save_CU_Settings("")

            GBmsg(LangTxt(1067), LangTxt(1068), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)


        Else
            ' Kopieren Abgebrochen - DeleteFile
            Try
                ' A cancelled or failed run leaves a partial archive, which is removed here;
                ' delete errors are ignored.
                IO.File.Delete(txt_Dateiname.Text)
            Catch ex As Exception
            End Try

            GBmsg(LangTxt(1069), LangTxt(1070), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
        End If


        ' The form closes after either message, so each run is used once.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Byte position of the last UI update, used to throttle progress updates.
    ''' </summary>
    Dim LastPrgInfo As Double

    Private Sub m_events_ByteProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ByteProgressionEventArgs) Handles m_events.ByteProgression
        ' The UI is refreshed only after at least 0.8 MB (838860.8 bytes) more has been processed
        ' since the last update, limiting redraws and DoEvents calls.
        If BytesGepackt + e.CurrentFileBytes.Processed - LastPrgInfo >= 0.8 * 1024 * 1024 Then
            With ProgressBarX2
                LastPrgInfo = BytesGepackt + e.CurrentFileBytes.Processed
                ' Percent done is (earlier files plus current file bytes) over FullSize, e.g. 50
                ' MB of 200 MB gives 25.
                .Value = CInt(((BytesGepackt + e.CurrentFileBytes.Processed) / FullSize) * 100)
                LabelX10.Text = Format(((BytesGepackt + e.CurrentFileBytes.Processed) / FullSize) * 100, "##0.0") & "%, " & _
                                            WP.FormatSpeicherplatz(BytesGepackt + e.CurrentFileBytes.Processed, "0") & " " & LangTxt(1071) & " " & _
                                            WP.FormatSpeicherplatz(FullSize, "0") & " " & LangTxt(1072)
            End With
            Me.Text = LangTxt(1050) & " (" & Format(((BytesGepackt + e.CurrentFileBytes.Processed) / FullSize) * 100, "##0.0") & "%)"
            ' Elapsed time is the seconds since TSstart, shown as minutes and seconds.
            LabelX8.Text = SekundenZuMinutenSekunden(TimeToSerialNow() - TSstart)

            ' DoEvents here lets the form repaint and register a cancel click while a large file
            ' is still being packed.
            My.Application.DoEvents()
        End If
    End Sub

    Private Sub frm_Backup_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        WP.HilfeOeffnen("Daten_Sicherung")
    End Sub

    ''' <summary>
    ''' Fills all labels and buttons with localized text; LabelX1 and LabelX9 are later replaced by
    ''' the estimates from the load timer.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = LangTxt(1050) ' Datensicherung

        LabelX2.Text = LangTxt(1050) ' Datensicherung

        LabelX3.Text = LangTxt(1051) 'Führen Sie regelmäßig eine Datensicherung durch, damit Ihre Daten auch dann nicht verloren gehen, wenn Sie z.B. einen Festplattenschaden haben oder auf einen anderen Rechner umziehen... 
        LabelX4.Text = LangTxt(1052) ' Klicken Sie auf [Durchsuchen], wenn Sie den Speicherort der Sicherungsdatei oder den Dateinamen ändern möchten.
        LabelX5.Text = LangTxt(1053) ' Klicken Sie anschließend auf [Sicherung starten] um die Datensicherungsdatei zu erstellen.

        txt_Dateiname.WatermarkText = LangTxt(1054) ' Ordner und Dateiname der Sicherungsdatei
        btn_BrowseFile.Text = LangTxt(1055) ' Durchsuchen...

        LabelX1.Text = LangTxt(1056) ' Geschätzte Größe der Datensicherungsdatei: 
        LabelX9.Text = LangTxt(1057) ' Geschätzte Dauer der Datensicherung:
        btn_Abbrechen.Text = LangTxt(2) ' Abbrechen
        btn_Start.Text = LangTxt(1058)

        LabelX7.Text = LangTxt(1059) '  "Datensicherung gestartet..." 
        LabelX6.Text = LangTxt(1060) '  "Ihre Datenbank wird jetzt in eine Datei gesichert..." 
        btn_SicherungAbbrechen.Text = LangTxt(1061)
    End Sub

End Class
