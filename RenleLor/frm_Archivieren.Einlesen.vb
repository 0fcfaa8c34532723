' Scans the selected drive or network share so that its files can be archived. It first resets
' counters, labels, status images and cancel flags, creates per-session temp folders and rebuilds
' the drive-icon combo box. It then starts a background thread that walks the folders recursively.
' A form timer polls the shared counters and the FertigGelistet flag that this thread sets. Once
' listing ends, the timer either cleans up after a cancel or goes on, either to integrating
' zip/cab/rar contents on another thread or straight to AlleDateiInfosHolen. Cancelling works only
' by disabling btn_EinlesenAbbrechen, which the search checks between steps.
Imports DevComponents.DotNetBar
Imports System.Threading
Imports DevComponents.Editors
Imports System.IO
Partial Public Class frm_Archivieren
   Inherits DevComponents.DotNetBar.Office2007Form

#Region "Deklarationen"
#End Region
#Region "Variablen"

#End Region
#Region "Formular"
   Private Sub Einlesen_Starten()
      If DebugInfo Then
         File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_RS_Info.log", Format(Now, "g") & vbTab & "Einlesen_Starten" & vbNewLine)
      End If
      CompressedsRead = New ArrayList
      ' Converts the megabyte setting to bytes, e.g. MaxMB 50 gives 50 * 1024 * 1024 = 52,428,800.
      MaxFileSize = (CDbl(CUsettings.Archivieren.MaxMB) * 1024 * 1024)
      lbl_currFilename.Text = ""
      PreviewFilename = ""
      Cancel_Audios = False
      Cancel_TextDateien = False
      Cancel_Bilder = False
      Cancel_Excel = False
      Cancel_Word = False
      Cancel_PDF = False
      UnzipperValue = -1
      lbl_Info_Einlesen.Height = 20
      btn_OK.Enabled = False
      Panel_Uebernahme.Visible = False
      PictureBox2.Visible = True
      Panel_OKAbbrechen.Enabled = False
      ItemPanel1.Enabled = False
      btn_RefreshDriveList.Enabled = False
      Me.ControlBox = False
      btn_EinlesenAbbrechen.Enabled = True
      lbl_Info_Einlesen.Text = ""
      lbl_Info_ZippEinlesen.Text = ""
      PictureBox2.Visible = True
      lbl_MainInfo.Text = LangTxt(918)

      'INFO
      lbl_Info_MusikDateien.Text = ""
      lbl_Musikdateien.Text = ""
      lbl_DateiInfos.Text = ""
      lbl_Info_Dateiinfos.Text = ""
      lbl_TextDateien.Text = ""
      lbl_Info_Textdateien.Text = ""
      lbl_Bilddateien.Text = ""
      lbl_Info_Bilddateien.Text = ""
      lbl_ExcelDateien.Text = ""
      lbl_Info_ExcelDateien.Text = ""
      lbl_WordDateien.Text = ""
      lbl_PDFDateien.Text = ""
      lbl_Info_WordDateien.Text = ""
      lbl_Symbole.Text = ""
      lbl_Info_Symbole.Text = ""
      lbl_Info_PDFDateien.Text = ""
      'STATUS
      img_Status_Symbole.Image = My.Resources.Blank_16
      lbl_Info_ZippEinlesen.Image = My.Resources.Blank_16
      img_Status_BildDateien.Image = My.Resources.Blank_16
      img_Status_ExcelDateien.Image = My.Resources.Blank_16
      img_Status_FileFolder.Image = My.Resources.Blank_16
      img_Status_MusikDateien.Image = My.Resources.Blank_16
      img_Status_TextDateien.Image = My.Resources.Blank_16
      img_Status_WordDateien.Image = My.Resources.Blank_16
      img_Status_PDFDateien.Image = My.Resources.Blank_16
      'TAG
      img_Status_BildDateien.Tag = ""
      img_Status_ExcelDateien.Tag = ""
      img_Status_FileFolder.Tag = ""
      img_Status_MusikDateien.Tag = ""
      img_Status_TextDateien.Tag = ""
      img_Status_WordDateien.Tag = ""
      img_Status_Symbole.Tag = ""
      img_Status_PDFDateien.Tag = ""

      FertigGelistet = False
      ZipOrdnerUmsetzen = False
      ' For a drive path only the letter is kept, e.g. "E:\Daten" gives "E". A leading backslash
      ' marks a UNC path, which is reduced to server and share below.
      AuflistenLW = Microsoft.VisualBasic.Left(currLW, 1)
      If AuflistenLW = "\" Then
         Dim UNCPath__parts() As String = Split(currLW, "\")
         ' Example: "\\srv\share\dir" splits into "", "", "srv", "share", "dir". UBound is 4, so
         ' the result is "\\srv\share\". With fewer parts AuflistenLW stays "\".
         If UBound(UNCPath__parts) >= 3 Then
            AuflistenLW = "\\" & UNCPath__parts(2) & "\" & UNCPath__parts(3) & "\"
         End If
      End If
      Liste_Dateien = New ArrayList
      Liste_Ordner = New ArrayList

#Region "Preview-Ordner um Symbole zu erstellen..."
      img_Info_curr_Drive.Image = SelectedDriveButton.Image
      lbl_Info_curr_Drive.Text = SelectedDriveButton.Text

      ' The braces-wrapped, lowercased GUID gives each run its own preview folder under
      ' SessionTemp.
      PreviewFolder = SessionTemp & "{" & Trim(LCase(Guid.NewGuid.ToString)) & "}\"
      GBFF.MakeDir(PreviewFolder)
      My.Application.DoEvents()
#End Region
      ''' Einlese-Info updaten
      tmr_Info_Einlesen.Enabled = True

      Liste_Zipp = New ArrayList

      btn_EinlesenAbbrechen.Visible = True
      btn_EinlesenAbbrechen.Enabled = True

      Running_FileFolder = False
      Running_Musikdateien = False
      Running_Textdateien = False
      Running_StandardBilder = False
      Running_Worddateien = False
      Running_Worddateien2 = False
      Running_ExcelDateien = False
      Running_LEADBilder = False
      Running_Symbole = False
      Running_PDFDateien = False
      GBFF.MakeDir(SessionTemp & currDiskID & "\s\")

#Region "Temp aufräumen"
      DateiListe = New List(Of String)
      ListFiles_cnt = 0
      ListFolders_cnt = 0

      ' Temp cleanup runs before currDiskID is replaced, so the cleanup sees the previous ID.
      TempBereinigen()
      GBFunc.SpeicherbedarfMinimieren()

      ' A fresh disk ID per run. SeekFiles lets paths under SessionTemp & currDiskID pass its
      ' temp-path exclusion.
      currDiskID = "{" & Trim(LCase(Guid.NewGuid.ToString)) & "}"
      GBFF.MakeDir(PreviewFolder)
      GBFF.MakeDir(SessionTemp & currDiskID & "\")
#End Region
      Dim Selected As ComboItem
      Dim AllIcons As ComboItem
      STDDrvIndex = -1
      cbo_DriveIcon.BeginUpdate()
      ' Keeps only the first 33 fixed icons and drops entries appended by an earlier run
      ' (extracted icon, copied icon, folder entry).
      Do Until cbo_DriveIcon.Items.Count <= 33
         cbo_DriveIcon.Items.RemoveAt(33)
      Loop
      ' For drive letter "E" this checks "E:\Autorun.inf". Only then is an icon extracted from the
      ' drive.
      If File.Exists(AuflistenLW & ":\Autorun.inf") Then
         ' Old icon files are removed first so extraction writes fresh ones. Failures, such as a
         ' missing file, are ignored.
         Try : File.Delete(PreviewFolder & "Driveicon_16.png") : Catch ex As Exception : End Try
         Try : File.Delete(PreviewFolder & "Driveicon_32.png") : Catch ex As Exception : End Try
         If GBexi.ExtractIcons(AuflistenLW & ":", PreviewFolder & "Driveicon_16.png", PreviewFolder & "Driveicon_32.png") Then
            Try : File.Copy(PreviewFolder & "Driveicon_16.png", PreviewFolder & "DriveiconOrig_16.png") : Catch ex As Exception : End Try
            Try : File.Copy(PreviewFolder & "Driveicon_32.png", PreviewFolder & "DriveiconOrig_32.png") : Catch ex As Exception : End Try

            ' The extracted 32-pixel icon becomes a selected combo entry tagged "-1". The
            ' PictureBox is only a loader and is disposed after its image is taken.
            Selected = New ComboItem
            Dim pic As New PictureBox
            pic.Load(PreviewFolder & "Driveicon_32.png")
            Selected.Image = pic.Image
            Selected.Tag = "-1"
            pic.Dispose()
            cbo_DriveIcon.Items.Add(Selected)

            cbo_DriveIcon.SelectedIndex = cbo_DriveIcon.Items.Count - 1
         End If
      End If

      ' A count below 34 means no icon was extracted. The entry then copies the image of the
      ' current selection and stores its index as text, e.g. index 5 gives tag "5".
      If cbo_DriveIcon.Items.Count < 34 Then
         AllIcons = New ComboItem
         With AllIcons
            .Image = CType(cbo_DriveIcon.SelectedItem, DevComponents.Editors.ComboItem).Image
            .Tag = Format(cbo_DriveIcon.SelectedIndex, "##0")
         End With
         cbo_DriveIcon.Items.Add(AllIcons)
      End If

      For Each myItem As ComboItem In cbo_DriveIcon.Items()
         myItem.ImagePosition = HorizontalAlignment.Center
      Next

      ' The folder entry is always appended last, after the icon entries.
      Dim DirON As New ComboItem
      With DirON
         .Text = LangTxt(981)
         .Image = My.Resources.Open_Folder_32
         .ImagePosition = HorizontalAlignment.Left
      End With
      cbo_DriveIcon.Items.Add(DirON)
      ' STDDrvIndex remembers which icon was selected when scanning started.
      STDDrvIndex = cbo_DriveIcon.SelectedIndex
      cbo_DriveIcon.EndUpdate()

      ' Maps the setting to a thread priority. 0 and any unlisted value fall to AboveNormal.
      Select Case CUsettings.Archivieren.ProcessPrio
         Case -3 : curr_Arch_Prio = ThreadPriority.Lowest
         Case -2 : curr_Arch_Prio = ThreadPriority.BelowNormal
         Case -1 : curr_Arch_Prio = ThreadPriority.Normal
         Case +1 : curr_Arch_Prio = ThreadPriority.Highest
         Case Else : curr_Arch_Prio = ThreadPriority.AboveNormal
      End Select


      ' IsBackground keeps this thread from holding the process open. It only fills shared fields
      ' and ends by setting FertigGelistet.
      Dim ListenBG As New System.Threading.Thread(AddressOf ListenBGstart)
      With ListenBG
         .IsBackground = True
         .Priority = curr_Arch_Prio
         .SetApartmentState(Threading.ApartmentState.STA)
         .Start()
      End With

      btn_verkleinern.Visible = True
      My.Application.DoEvents()
      btn_verkleinern.Pulse(3)

   End Sub

   ''' <summary>
   ''' Runs on the UI thread and shows the counters that SeekFiles raises. The format groups digits,
   ''' e.g. 1234567 shows as "1,234,567" in a culture using commas.
   ''' </summary>
   Private Sub tmr_Info_Einlesen_Tick(sender As Object, e As System.EventArgs) Handles tmr_Info_Einlesen.Tick
      lbl_Info_Einlesen.Text = Format(ListFolders_cnt, "###,###,###,###,###,###,##0") & " " & LangTxt(982) & _
               ", " & Format(ListFiles_cnt, "###,###,###,###,###,##0") & " " & LangTxt(983) & "... "

      If FrmIsGadget Then
         Dim AnzItems As Double = Info_Anz_TextDateien + Info_Anz_Bilddateien + _
               Info_Anz_ExcelDateien + Info_Anz_WordDateien + _
               Info_Anz_PDF + Info_Anz_MusikDateien + Info_Anz_Symbole
         lbl_GadgetInfo.Text = "<p align='center'>" & LangTxt(984) & "<br/>" & LangTxt(982) & ": <b>" & Format(ListFolders_cnt, "") & "</b><br/>" & LangTxt(983) & ": <b>" & Format(ListFiles_cnt, "") & "</b></p>"
      End If

      ' FertigGelistet is set by ListenBGstart whether listing completed, was cancelled or hit an
      ' error.
      If FertigGelistet Then
         tmr_Info_Einlesen.Enabled = False
         ' A disabled cancel button means the user aborted. Temp files are removed and the form is
         ' unlocked instead of continuing.
         If btn_EinlesenAbbrechen.Enabled = False Then
            TempBereinigen()
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            Panel_OKAbbrechen.Enabled = True
            ItemPanel1.Enabled = True
            btn_RefreshDriveList.Enabled = True
            Me.ControlBox = True
            btn_EinlesenAbbrechen.Enabled = True

            If Not SelectedDriveButton Is Nothing Then
               SelectedDriveButton.Checked = False
            End If
            TabControl1.SelectedTab = Tab_Nix
            GBFunc.SpeicherbedarfMinimieren()
         Else
            GBFunc.SpeicherbedarfMinimieren()
            ' If at least one of CAB, RAR or ZIP is enabled, archives found during listing are
            ' unpacked on a second thread. Otherwise file info collection starts at once on the UI
            ' thread.
            If Not CUsettings.Archivieren.Disable_CAB Or
               Not CUsettings.Archivieren.Disable_RAR Or
               Not CUsettings.Archivieren.Disable_ZIP Then
               lbl_Info_ZippEinlesen.Text = LangTxt(985)
               lbl_Info_ZippEinlesen.Image = My.Resources.Zipp_Ordner_24
               ZipOrdnerUmsetzen = True
               tmr_Info_ZippEntpacken.Enabled = True

               Dim unzippen As New System.Threading.Thread(AddressOf ZippDateien_integrieren)
               With unzippen
                  .IsBackground = True
                  .Priority = curr_Arch_Prio
                  .SetApartmentState(Threading.ApartmentState.STA)
                  .Start()
               End With
            Else
               lbl_Info_ZippEinlesen.Text = ""
               AlleDateiInfosHolen()
            End If
         End If
      End If
   End Sub
#End Region
#Region "Auflisten der Dateien im Hintergrund"
   ''' <summary>
   ''' A single letter needs ":\" added, e.g. "C" becomes "C:\". A UNC root is passed unchanged.
   ''' </summary>
   Private Sub ListenBGstart()
      If DebugInfo Then
         File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_LBS_Info.log", Format(Now, "g") & vbTab & "ListenBGStart" & vbNewLine)
      End If

      If Len(AuflistenLW) = 1 Then
         DateiListe = GetFileList(Microsoft.VisualBasic.Left(AuflistenLW, 1) & ":\")
      Else
         DateiListe = GetFileList(AuflistenLW)
      End If
      ' Always reached, because SeekFiles catches its own exceptions. This lets the timer end its
      ' polling.
      FertigGelistet = True
   End Sub

   ''' <summary>
   ''' Resets the archive-found flags before the walk. SeekFiles sets them again as it meets
   ''' archives during the recursion.
   ''' </summary>
   Private Function GetFileList(ByVal Root As String, Optional ByVal SubFolders As Boolean = True) As List(Of String)
      Dim FileArray As New List(Of String)

      ZippFound = False
      RarFound = False
      CabFound = False
      InfoTxZip = LangTxt(986)
      SeekFiles(Root, FileArray, SubFolders)
      GetFileList = FileArray
   End Function

   Private Sub SeekFiles(ByVal Root As String, ByRef FileArray As List(Of String), ByVal SubFolders As Boolean)
      ' Skips recycle bins, system volume data, the cache, the database folder and temp areas,
      ' unless zip contents are being integrated. The test is a case-insensitive substring match,
      ' so any path containing "recycle" anywhere is skipped.
      If Not istZippIntegration And _
         (LCase(Root).Contains(LCase("RECYCLE")) Or _
         LCase(Root).Contains(LCase("System Volume Information")) Or _
         LCase(Root).Contains(LCase(CacheOrdner)) Or _
         LCase(Root).Contains(LCase(SessionTemp)) Or _
         LCase(Root).Contains(LCase(GlobalSettings.Ordner_Datenbank)) Or _
         (LCase(Root).Contains(LCase(GBFF.TempPath())) And Not LCase(Root).Contains(LCase(SessionTemp & currDiskID)))) Then
         Exit Sub
      End If
      ' Any exception, such as access denied, is swallowed. Only the rest of this folder is lost,
      ' and the caller's loop continues with its sibling folders.
      Try
         Dim Files() As String = Eintraege(Root, Directory.GetFiles(Root))
         Dim Folders() As String = Eintraege(Root, Directory.GetDirectories(Root))
         For i = 0 To UBound(Folders)
            ' Contains on an ArrayList is a linear search, which keeps the lists free of
            ' duplicates.
            If Not Liste_Ordner.Contains(Folders(i)) Then
               Liste_Ordner.Add(Folders(i))
            End If
         Next
         For i = 0 To UBound(Files)
            If Not Liste_Dateien.Contains(Files(i)) Then
               Liste_Dateien.Add(Files(i))
            End If
         Next
         ' The counters grow by every entry found, including ones the lists skipped as duplicates.
         ListFolders_cnt = ListFolders_cnt + Folders.Length
         ListFiles_cnt = ListFiles_cnt + Files.Length

         ' The cancel button is polled here and in each loop, so a cancel stops the walk at the
         ' next entry.
         If btn_EinlesenAbbrechen.Enabled = False Then Exit Sub

         For i = 0 To UBound(Files)
            If btn_EinlesenAbbrechen.Enabled = False Then Exit Sub
            FileArray.Add(Files(i).ToString)

            ''' Ist eine komprimierte Datei dabei?
            Select Case LCase(Microsoft.VisualBasic.Right(Files(i).ToString, 4))
               Case ".zip"
                  If Not CUsettings.Archivieren.Disable_ZIP Then
                     If Not CompressedsRead.Contains(LCase(Files(i).ToString)) Then ZippFound = True
                  End If
               Case ".cab"
                  If Not CUsettings.Archivieren.Disable_CAB Then
                     If Not CompressedsRead.Contains(LCase(Files(i).ToString)) Then CabFound = True
                  End If
               Case ".rar"
                  If Not CUsettings.Archivieren.Disable_RAR Then
                     If Not CompressedsRead.Contains(LCase(Files(i).ToString)) Then RarFound = True
                  End If
            End Select
         Next

         If btn_EinlesenAbbrechen.Enabled = False Then Exit Sub

         ' With SubFolders False only the root folder's own files are collected.
         If Not SubFolders Then Exit Sub

         For i = 0 To UBound(Folders)
            If btn_EinlesenAbbrechen.Enabled = False Then Exit Sub
            ''' --> INFO gelegentlich updaten...
            Select Case Folders(i)
               Case GBFF.TempPath()
                  Continue For
               Case Else
                  If Not istZippIntegration And _
                     (LCase(Folders(i)).Contains(LCase("RECYCLE")) Or _
                     LCase(Folders(i)).Contains(LCase("System Volume Information")) Or _
                     LCase(Folders(i)).Contains(LCase(GBFF.TempPath())) Or _
                     LCase(Folders(i)).Contains(LCase(SessionTemp)) Or _
                     LCase(Folders(i)).Contains(LCase(GlobalSettings.Ordner_Datenbank)) Or _
                     LCase(Folders(i)).Contains(LCase(CacheOrdner))) Then
                     Continue For
                  End If
                  ' Depth-first recursion shares the same FileArray, so files appear folder by
                  ' folder in visiting order.
                  SeekFiles(Folders(i), FileArray, SubFolders)
            End Select
         Next
      Catch ex As Exception

      End Try
   End Sub
#End Region
   ''' <summary>
   ''' Disabling the button is the only cancel signal. SeekFiles and the timer read it instead of a
   ''' separate flag.
   ''' </summary>
   Private Sub btn_EinlesenAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_EinlesenAbbrechen.Click
      btn_EinlesenAbbrechen.Enabled = False
      lbl_AbbruchInfo.Visible = True
   End Sub
End Class
