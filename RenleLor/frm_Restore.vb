' Restores application data from a backup archive chosen by the user. Picking a file enables the
' restore button. The restore checks that the archive holds the main database, clears media caches
' and the per-disk files listed in the current database, then extracts every archive entry.
' Progress comes through m_events into a handler that reads the shared currSize and FullSize
' counters. Finally it records the temp and target paths of the main database in the registry and
' closes with DialogResult OK.
Imports System.IO
Imports GB_Helper.GBFunc
Imports GB_Helper
Imports GB_Functions

Imports Xceed.Compression
Imports System.Text
Imports Xceed.FileSystem
Imports Xceed.Zip


Public Class frm_Restore
    ''' <summary>
    ''' Full paths of the per-disk files found before extraction (.dscdb and the three extended
    ''' variants); these are deleted before the archive is unpacked.
    ''' </summary>
    Private Arr_FileList As New ArrayList
    Private currSize As Double
    ''' <summary>
    ''' Total uncompressed size of all archive entries; it is the denominator of the progress
    ''' percentage.
    ''' </summary>
    Private FullSize As Double
    ''' <summary>
    ''' Passed to each CopyTo call so that extraction raises ByteProgression events on this form.
    ''' </summary>
    Private WithEvents m_events As New ZipEvents


    Private Sub frm_Restore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()

        ' Fonts whose height is outside 14 to 16 are rescaled.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            SchriftGroesseAnpassen(Me)
        End If

        Me.Text = LangTxt(1075)
        LabelX2.Text = LangTxt(1075)
        LabelX3.Text = LangTxt(1076)
        LabelX1.Text = LangTxt(1077)
        btn_BrowseFile.Text = LangTxt(1078)
        btn_Abbrechen.Text = LangTxt(2)
        btn_Restore.Text = LangTxt(1079)
    End Sub


    Private Sub btn_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Restore.Click
        ' All controls are locked for the whole restore; only the missing-database path below
        ' unlocks them again, otherwise the form closes.
        txt_Dateiname.Enabled = False
        Me.ControlBox = False
        btn_BrowseFile.Enabled = False
        btn_Abbrechen.Enabled = False
        btn_Restore.Enabled = False
        LabelX10.Visible = True
        LabelX10.Text = LangTxt(1080)
        ProgressBarX2.Value = 0
        ProgressBarX2.Visible = True

        frmMain.Tree_Datentraeger.SelectedNodes.Clear()
        My.Application.DoEvents()


        ' WP.KillCacheBuilder is called repeatedly, pumping messages between calls, until it
        ' returns False.
        While WP.KillCacheBuilder()
            My.Application.DoEvents()
        End While

        frmMain.DatentraegerMarkierungenEntfernen()

        FullSize = 0
        currSize = 0

        'Lizens setzen
        Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"

        Dim m_file As New ZipArchive(New DiskFile(txt_Dateiname.Text))
        ' Recursive listing of every file entry in the archive.
        Dim m_Files() As AbstractFile = m_file.GetFiles(True, "*.*")

        Dim Dest As String = Folders.TempFolder
        If Strings.Right(Dest, 1) <> "\" Then Dest &= "\"

        Dim DB_Gefunden As Boolean = False

        ' First pass: FullSize sums all entry sizes, and a case-insensitive match marks whether
        ' the main database is present. Example: a 10 MB database plus two 5 MB entries gives
        ' FullSize 20 MB.
        For mf = 0 To UBound(m_Files)
            FullSize += m_Files(mf).Size

            If DB_Gefunden = False AndAlso LCase(m_Files(mf).Name) = LCase("RenleLor_DB.dscdb") Then
                DB_Gefunden = True
            End If
        Next

        ' Without a main database the archive gets ".bad" appended (a rename failure is ignored).
        ' The filename is cleared and Restore stays disabled, so another file must be chosen.
        If DB_Gefunden = False Then
            Try : File.Move(txt_Dateiname.Text, txt_Dateiname.Text & ".bad") : Catch ex As Exception : End Try

            GBmsg(LangTxt(1081), LangTxt(1082), MsgboxImage.Critical, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
            txt_Dateiname.Enabled = True
            Me.ControlBox = True
            btn_BrowseFile.Enabled = True
            btn_Abbrechen.Enabled = True
            btn_Restore.Enabled = False
            LabelX10.Visible = False
            ProgressBarX2.Value = 0
            ProgressBarX2.Visible = False
            txt_Dateiname.Text = ""
            Exit Sub
        End If


        ' Deletion errors, such as a missing folder, are ignored.
        Try
            Directory.Delete(CacheOrdner & "Media\", True)
        Catch ex As Exception
        End Try


        ' DiskID values from the DiskList table of the current database, skipping empty ones; each
        ' one names a set of per-disk files.
        Dim DID_Liste As New ArrayList
        Dim myConnection As New OleDb.OleDbConnection(oConnConStr)
        Dim myCommand As New OleDb.OleDbCommand
        myCommand.Connection = myConnection

        Dim RS As OleDb.OleDbDataReader = Nothing

        myCommand.CommandText = "SELECT DiskID FROM DiskList"
        myConnection.Open()
        RS = myCommand.ExecuteReader()

        Dim DiskID As String = ""
        While RS.Read
            DiskID = RS.GetString(RS.GetOrdinal("DiskID"))
            If DiskID <> "" Then DID_Liste.Add(DiskID)
        End While

        RS.Close()

        myConnection.Close()
        myConnection.Dispose()


        Arr_FileList = New ArrayList
        currSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb").Length


        ' For each disk, up to four files are queued, and only those that exist.
        For i = 0 To DID_Liste.Count - 1
            If File.Exists(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".dscdb") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".dscdb")
                currSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".dscdb").Length
            End If

            If File.Exists(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended1") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended1")
                currSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended1").Length
            End If

            If File.Exists(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended2") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended2")
                currSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended2").Length
            End If

            If File.Exists(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended3") Then
                Arr_FileList.Add(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended3")
                currSize += New IO.FileInfo(GlobalSettings.Ordner_Datenbank + DID_Liste(i) + ".DSC3extended3").Length
            End If
        Next


        Try
            Directory.Delete(CacheOrdner & "Media", True)
        Catch ex As Exception
        End Try

        Try
            Directory.Delete(CacheOrdner & "AudioCDs", True)
        Catch ex As Exception
        End Try

        ' Failed deletions are ignored; extraction below is called with overwrite set to True.
        For i = 0 To Arr_FileList.Count - 1
            Try
                File.Delete(Arr_FileList(i))
            Catch ex As Exception
            End Try
        Next

        ' Reset so progress counts only bytes extracted from the archive.
        currSize = 0

        ' The main database goes to the temp folder rather than the database folder; every other
        ' entry goes straight into the database folder. After each entry, currSize grows by that
        ' entry's size, so the progress handler only adds the current file's processed bytes.
        For mf = 0 To UBound(m_Files)
            If LCase(m_Files(mf).Name) = LCase("RenleLor_DB.dscdb") Then
                m_Files(mf).CopyTo(m_events, "Entpacken", New DiskFolder(Dest), True)
            Else
                m_Files(mf).CopyTo(m_events, "Entpacken", New DiskFolder(GlobalSettings.Ordner_Datenbank), True)
            End If
            currSize += m_Files(mf).Size
        Next



        ' "Restore" stores the pipe-separated pair of extracted temp path and target path of the
        ' main database; "RemoveFolder" stores the media cache folder.
        GBReg.WriteString(HKey.HKCU, RegCu, "Restore", Dest & "RenleLor_DB.dscdb|" & GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb")
        GBReg.WriteString(HKey.HKCU, RegCu, "RemoveFolder", CacheOrdner & "Media\")

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_BrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BrowseFile.Click
        ' Only single .DSC3Backup files can be picked, starting in the configured backup folder
        ' when it exists.
        With OpenFileDialog1
            .AddExtension = False
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "DSC3Backup"
            .FileName = ""
            .Filter = LangTxt(1083) & "|*.DSC3Backup"
            .Multiselect = False

            Dim Orig_PFolder As String = Folders.Current_User.Personal

            If IO.Directory.Exists(CUsettings.Datensicherung.BackupFolder) Then .InitialDirectory = CUsettings.Datensicherung.BackupFolder


            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If .FileName <> "" Then
                    ' Assigning the name raises TextChanged, which enables Restore.
                    If File.Exists(.FileName) Then
                        txt_Dateiname.Text = .FileName
                    End If
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Restore is enabled only while the text names an existing file.
    ''' </summary>
    Private Sub txt_Dateiname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Dateiname.TextChanged
        If txt_Dateiname.Text <> "" Then

            btn_Restore.Enabled = File.Exists(txt_Dateiname.Text)

        Else
            btn_Restore.Enabled = False
        End If
    End Sub


    Private Sub m_events_ByteProgression(ByVal sender As Object, ByVal e As ByteProgressionEventArgs) Handles m_events.ByteProgression
        ' Example: FullSize 20 MB, currSize 10 MB, 5 MB of the current entry processed gives
        ' 75.0%, and the bar is set to 75.
        Dim CurrProz As Single = ((currSize + e.CurrentFileBytes.Processed) / FullSize) * 100

        LabelX10.Text = Format(CurrProz, "##0.0") & "%, " & WP.FormatSpeicherplatz(currSize + e.CurrentFileBytes.Processed, "") & " " & LangTxt(1084)
        ProgressBarX2.Value = CInt(CurrProz)

        ' Extraction runs on the UI thread, so messages are pumped here to let the label and bar
        ' repaint.
        My.Application.DoEvents()
    End Sub

    Private Sub frm_Restore_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        ' Keeps the form visible after it is moved.
        WP.FormEnsureVisible(Me)

    End Sub


    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        ' Opens the help topic for data restore.
        WP.HilfeOeffnen("Daten_Wiederherstellung")

    End Sub
End Class
