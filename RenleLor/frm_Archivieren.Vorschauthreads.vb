' Runs file reading for archiving in two stages on background threads. AlleDateiInfosHolen resets
' the shared lists and counters, starts the file/folder thread and, when icon reading is enabled,
' the icon thread, then enables tmr_FolderIconsRead. On each tick the timer copies the Info_Anz_*
' counters to the labels. Once Running_FileFolder and Running_Symbole are both False, it stops
' itself and starts the preview threads. It starts them all at once, or one at a time through
' StarteNaechstenVorschauThread, which uses currVorschauThread as its cursor. The threads and the
' form share the Running_* flags, the Info_Anz_* counters and the Arr_* lists.
Imports System.IO
Imports System.Threading
Imports Xceed.Zip
Imports Xceed.FileSystem

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Timer"


    ''' <summary>
    ''' Polls the progress of the first stage and, when that stage has finished, starts the second
    ''' stage once. Each UI update sits in its own empty Try, so a failure in one update does not
    ''' stop the steps after it.
    ''' </summary>
    Private Sub tmr_FolderIconsRead_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_FolderIconsRead.Tick
        Try
            ' The label is set only when its text differs, which avoids redrawing it on every
            ' tick. The format groups digits and keeps at least one digit, so 1234567 becomes
            ' "1,234,567" with the culture's group separator, and 0 becomes "0".
            If (lbl_Info_Dateiinfos.Text = Format(Info_Anz_OrdnerDateien, "###,###,###,###,##0")) = False Then
                lbl_Info_Dateiinfos.Text = Format(Info_Anz_OrdnerDateien, "###,###,###,###,##0")
            End If
        Catch ex As Exception
        End Try

        Try
            ' Val turns the file's leading numeric text into a number and gives 0 for text that is
            ' not numeric. If the file is missing or locked, the exception is swallowed and
            ' Info_Anz_Symbole keeps its previous value.
            Info_Anz_Symbole = Val(File.ReadAllText(SessionTemp & currDiskID & "\IcCount.nfo", System.Text.Encoding.Unicode))
        Catch ex As Exception
        End Try

        ' The icon label exists only for runs with EXE or ICO icon reading enabled; otherwise it
        ' is left as it is.
        If CUsettings.Archivieren.Read_EXE_Icon Or CUsettings.Archivieren.Read_ICO_Icon Then
            Try
                If (lbl_Info_Symbole.Text = Format(Info_Anz_Symbole, "###,###,###,###,##0")) = False Then
                    lbl_Info_Symbole.Text = Format(Info_Anz_Symbole, "###,###,###,###,##0")
                End If
            Catch ex As Exception
            End Try
        End If

        ' A Tag of "1" marks the status image as already switched to the green check, so the image
        ' is assigned only once rather than on every tick.
        If ((Running_FileFolder = False) And (img_Status_FileFolder.Tag <> "1")) Then
            img_Status_FileFolder.Tag = "1"
            img_Status_FileFolder.Image = My.Resources.Gruener_Haken_16
        End If

        If CUsettings.Archivieren.Read_EXE_Icon Or CUsettings.Archivieren.Read_ICO_Icon Then
            If ((Running_Symbole = False) And (img_Status_Symbole.Tag <> "1")) Then
                img_Status_Symbole.Tag = "1"
                img_Status_Symbole.Image = My.Resources.Gruener_Haken_16
            End If
        End If

        ' In gadget mode a single HTML label shows the folder/file count and the combined count of
        ' all content categories.
        If FrmIsGadget Then
            Dim StatsAnz As Double

            ' Sums every per-category counter, including icons, into one figure for the second
            ' line of the gadget label.
            StatsAnz = (Info_Anz_TextDateien + Info_Anz_Bilddateien + Info_Anz_ExcelDateien + Info_Anz_WordDateien + Info_Anz_PDF + Info_Anz_MusikDateien + Info_Anz_Symbole)

            lbl_GadgetInfo.Text = "<p align='center'>" &
                LangTxt(990) & "<br/><b>" & Format(Info_Anz_OrdnerDateien, "") & "</b><br/>" &
                LangTxt(991) & "<br/><b>" & Format(StatsAnz, "") & "</b>" &
                "</p>"

        End If

        ' Both first-stage threads have finished, so the second stage can start.
        If (Running_FileFolder = False) And (Running_Symbole = False) Then
            ' The timer is turned off before any other work, so this block runs only once per
            ' reading pass even though later ticks could still be queued.
            tmr_FolderIconsRead.Enabled = False

            If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_ES_Info.log", Format(Now, "g") & vbTab & "Einlesen der Dateien beginnt" & vbNewLine)

            'Vorschauergebnis-Status von allen vorhandenen auf "Läuft"
            Try
                ' Only categories that are not disabled are shown as running. Disabled categories
                ' keep their label and image unchanged.
                If CUsettings.Archivieren.Disable_PDF = False Then
                    lbl_PDFDateien.Text = LangTxt(995)
                    img_Status_PDFDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
                If CUsettings.Archivieren.Disable_TXT = False Then
                    lbl_TextDateien.Text = LangTxt(996)
                    img_Status_TextDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
                If CUsettings.Archivieren.Disable_PIC = False Then
                    lbl_Bilddateien.Text = LangTxt(997)
                    img_Status_BildDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
                If CUsettings.Archivieren.Disable_XLS = False Then
                    lbl_ExcelDateien.Text = LangTxt(998)
                    img_Status_ExcelDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
                If CUsettings.Archivieren.Disable_DOC = False Then
                    lbl_WordDateien.Text = LangTxt(999)
                    img_Status_WordDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
                If CUsettings.Archivieren.Disable_ID3Tag = False Then
                    lbl_Musikdateien.Text = LangTxt(1000)
                    img_Status_MusikDateien.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
                End If
            Catch ex As Exception
            End Try

            'Provisorischen Ordner erstellen
            GB_Helper.GBFF.MakeDir(SessionTemp & currDiskID & "\s\")

            ' Clears the per-category done flags so that no result from an earlier pass counts for
            ' this one.
            Done_Musik = False
            Done_Text1 = False : Done_Text2 = False
            Done_BilderLEAD = False : Done_BilderStandard = False
            Done_Excel = False
            Done_Word1 = False : Done_Word2 = False
            Done_PDF = False
            ' Resets the cursor so the first call to StarteNaechstenVorschauThread raises it to 1,
            ' which is the audio stage.
            currVorschauThread = 0

            ' The threads run in parallel only up to one million files. For example, 1,000,000
            ' entries gives True and 1,000,001 gives False, which means the sequential path is
            ' used.
            VorschauenGleichzeitigErstellen = (Liste_Dateien.Count < 1000001)
            ' The user setting can force sequential mode whatever the file count.
            If CUsettings.Archivieren.MutiThreading_Disabled Then VorschauenGleichzeitigErstellen = False

            If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_FR_Info.log", Format(Now, "g") & vbTab & "Start Datei Infos" & vbNewLine)

            ' This step runs only while the abort button is enabled.
            If btn_EinlesenAbbrechen.Enabled Then
                Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-LICENSE-KEY"
                ' Opens the tool archive from the working path with Xceed Zip so its files can be
                ' extracted into the session's "ic" folder.
                Dim Zf As New ZipArchive(New DiskFile(Arbeitspfad & "Tools5.cto"))
                With Zf
                    ' BeginUpdate and EndUpdate bracket all archive access, so EndUpdate must stay
                    ' after the copy loop.
                    .BeginUpdate()
                    .DefaultDecryptionPassword = "YOUR-ARCHIVE-PASSWORD"
                    Dim ZipDateien As AbstractFile() = .GetFiles(True, "*.*")
                    ' GetFiles(True, "*.*") lists the files recursively. For an empty result
                    ' UBound is -1, so the loop does not run.
                    For i As Integer = 0 To UBound(ZipDateien)
                        Try
                            ' Each file is copied with overwrite enabled, which replaces files
                            ' left in the folder by an earlier run. Each copy has its own Try, so
                            ' one failed file does not stop the others.
                            ZipDateien(i).CopyTo(New DiskFolder(SessionTemp & currDiskID & "ic"), True)
                        Catch ex As Exception
                        End Try
                    Next
                    .EndUpdate()
                End With

                ' The job file holds two paths joined by "|": the preview folder and the session's
                ' extended description file. It is written as Unicode.
                Dim todo As String = PreviewFolder & "|" & SessionTemp & currDiskID & ".DSC3Extended1"
                File.WriteAllText(SessionTemp & currDiskID & "ic\ToDo.dat", todo, System.Text.Encoding.Unicode)

                Try
                    ' Starts the extracted helper from the same folder that holds the job file. If
                    ' the executable cannot be started, the error is swallowed and reading
                    ' continues.
                    Process.Start(SessionTemp & currDiskID & "ic\FileInfoMerge.exe")
                Catch ex As Exception
                End Try
            End If

            ' Parallel mode: every enabled category gets its own thread right away.
            If VorschauenGleichzeitigErstellen Then

                If CUsettings.Archivieren.Disable_ID3Tag = False Then
                    Dim ThrVorschau As New Thread(AddressOf get_AudioInfos)
                    With ThrVorschau
                        .IsBackground = True
                        ' Every preview thread is set up the same way: it is a background thread,
                        ' so it does not keep the process alive; it uses the archive priority
                        ' chosen for this run; and it runs in a single-threaded apartment.
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        ' The Running flag is set before Start, so it is already True when the
                        ' thread begins and when the form next reads it.
                        Running_Musikdateien = True
                        .Start()
                    End With
                End If

                If CUsettings.Archivieren.Disable_TXT = False Then
                    'Suchindex Tabellen auffüllen
                    While (Arr_Textdateien.Count < Liste_Dateien.Count)
                        ' Pads the text result list with one empty entry per file, so the text
                        ' threads can use the same index as Liste_Dateien.
                        Arr_Textdateien.Add("")
                    End While

                    Dim ThrVorschau As New Thread(AddressOf get_TextDateiInfos)
                    With ThrVorschau
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Textdateien = True
                        .Start()
                    End With

                    ' A second text thread runs beside the first. Both write into the padded
                    ' Arr_Textdateien.
                    Dim ThrVorschau2 As New Thread(AddressOf get_TextDateiInfos2)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Textdateien2 = True
                        .Start()
                    End With
                End If

                If CUsettings.Archivieren.Disable_PIC = False Then
                    'Standard Bilddaten
                    Dim thr_BildInfosStandard As New Thread(AddressOf get_StandardBilderInfos)
                    ' Standard image information and LEAD image information run as two separate
                    ' threads under the same picture setting.
                    With thr_BildInfosStandard
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_StandardBilder = True
                        .Start()
                    End With

                    'LEAD Bilddaten
                    Dim thr_BildInfosLEAD As New Thread(AddressOf get_LEADBildInfos)
                    ' The LEAD image thread shares the picture setting, so disabling pictures
                    ' skips both image threads.
                    With thr_BildInfosLEAD
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_LEADBilder = True
                        .Start()
                    End With
                End If

                'Excel Inhalt
                If CUsettings.Archivieren.Disable_XLS = False Then
                    ' The Excel content thread is started only when Excel reading is enabled.
                    Dim thrVorschau_Excel As New Thread(AddressOf get_ExcelInfos)
                    With thrVorschau_Excel
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_ExcelDateien = True
                        .Start()
                    End With
                End If

                'PDF Inhalt
                If CUsettings.Archivieren.Disable_PDF = False Then
                    ' The PDF content thread is started only when PDF reading is enabled.
                    Dim thrVorschau_PDF As New Thread(AddressOf get_PDFInfos)
                    With thrVorschau_PDF
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_PDFDateien = True
                        .Start()
                    End With
                End If

                If CUsettings.Archivieren.Disable_DOC = False Then
                    'Suchindex Tabellen auffüllen
                    While (Arr_Worddateien.Count < Liste_Dateien.Count)
                        ' Pads the Word result list to one entry per file before either Word
                        ' thread starts.
                        Arr_Worddateien.Add("")
                    End While

                    Dim ThrVorschau As New Thread(AddressOf get_WordInfos)
                    With ThrVorschau
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Worddateien = True
                        .Start()
                    End With

                    Dim ThrVorschau2 As New Thread(AddressOf get_WordInfos2)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Worddateien2 = True
                        .Start()
                    End With
                End If
            Else
                ' Sequential mode pads both the Word and the text lists, whatever the category
                ' settings are.
                While Arr_Worddateien.Count < Liste_Dateien.Count
                    'Suchindex Tabellen auffüllen
                    Arr_Worddateien.Add("")
                End While

                'Suchindex Tabellen auffüllen
                While (Arr_Textdateien.Count < Liste_Dateien.Count)
                    Arr_Textdateien.Add("")
                End While

                ' In sequential mode the Running flags are set in advance for each enabled
                ' category, so an enabled category reads as running before its thread is started.
                ' Disabled categories read as finished.
                If CUsettings.Archivieren.Disable_XLS Then
                    Running_ExcelDateien = False
                Else
                    Running_ExcelDateien = True
                End If
                If CUsettings.Archivieren.Disable_PIC Then
                    Running_LEADBilder = False
                Else
                    Running_LEADBilder = True
                End If
                If CUsettings.Archivieren.Disable_ID3Tag Then
                    Running_Musikdateien = False
                Else
                    Running_Musikdateien = True
                End If
                If CUsettings.Archivieren.Disable_PDF Then
                    Running_PDFDateien = False
                Else
                    Running_PDFDateien = True
                End If
                If CUsettings.Archivieren.Disable_PIC Then
                    Running_StandardBilder = False
                Else
                    Running_StandardBilder = True
                End If
                If CUsettings.Archivieren.Disable_TXT Then
                    Running_Textdateien = False
                    Running_Textdateien2 = False
                Else
                    Running_Textdateien = True
                    Running_Textdateien2 = True
                End If
                If CUsettings.Archivieren.Disable_DOC Then
                    Running_Worddateien = False
                    Running_Worddateien2 = False
                Else
                    Running_Worddateien = True
                    Running_Worddateien2 = True
                End If

                ' Starts only the first enabled stage. Each later call to
                ' StarteNaechstenVorschauThread moves on to the next stage.
                StarteNaechstenVorschauThread()
            End If

            ' The info file timer is enabled in both modes once the second stage has been set up.
            tmr_InfoFileRead.Enabled = True
        End If

    End Sub

#End Region

#Region "FUNKTIONEN"


#Region "Informationen des Medieninhaltes"


    ''' <summary>
    ''' Starts the next preview stage in a fixed order: 1 audio, 2 and 3 text, 4 LEAD images, 5
    ''' standard images, 6 Excel, 7 and 8 Word, 9 PDF. A disabled category is skipped by moving the
    ''' cursor forward and jumping back to the Select. Each call starts at most one thread.
    ''' </summary>
    Private Sub StarteNaechstenVorschauThread()
        If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_NT_Info.log", Format(Now, "g") & vbTab & "StarteNaechstenVorschauThread" & vbNewLine)

        ' Moves the shared cursor forward by one, so starting at 0 the first call selects stage 1.
        currVorschauThread += 1

NaechsterThread:
        ' Stage 10 matches an empty case and values above 10 match no case, so once the cursor
        ' passes 9 the method does nothing.
        Select Case currVorschauThread
            ' This is the end of the chain: every stage has been started or skipped.
            Case 10
            Case 1
                If CUsettings.Archivieren.Disable_ID3Tag = False Then
                    Dim ThrVorschau2 As New Thread(AddressOf get_AudioInfos)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Musikdateien = True
                        .Start()
                    End With
                Else
                    ' Audio is disabled, so the cursor moves to stage 2 and the Select is run
                    ' again.
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
            Case 2
                If CUsettings.Archivieren.Disable_TXT = False Then
                    Dim ThrVorschau2 As New Thread(AddressOf get_TextDateiInfos)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Textdateien = True
                        .Start()
                    End With
                Else
                    ' Text is disabled, so both text stages are skipped. For example, cursor 2
                    ' plus 2 gives 4, which is the LEAD image stage.
                    currVorschauThread += 2
                    GoTo NaechsterThread
                End If
            Case 3
                If CUsettings.Archivieren.Disable_TXT = False Then
                    Dim ThrVorschau2 As New Thread(AddressOf get_TextDateiInfos2)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Textdateien2 = True
                        .Start()
                    End With
                Else
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
            Case 4
                If CUsettings.Archivieren.Disable_PIC = False Then
                    Dim ThrVorschau_Bildverwaltung As New Thread(AddressOf get_LEADBildInfos)
                    With ThrVorschau_Bildverwaltung
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_LEADBilder = True
                        .Start()
                    End With
                Else
                    ' Pictures are disabled, so both image stages are skipped and the cursor moves
                    ' from 4 to 6, which is Excel.
                    currVorschauThread += 2
                    GoTo NaechsterThread
                End If
            Case 5
                If CUsettings.Archivieren.Disable_PIC = False Then
                    Dim thr_BildInfosStandard As New Thread(AddressOf get_StandardBilderInfos)
                    With thr_BildInfosStandard
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_StandardBilder = True
                        .Start()
                    End With
                Else
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
            Case 6
                If CUsettings.Archivieren.Disable_XLS = False Then
                    'Excel Inhalt
                    Dim thrVorschau As New Thread(AddressOf get_ExcelInfos)
                    With thrVorschau
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_ExcelDateien = True
                        .Start()
                    End With
                Else
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
            Case 7
                If CUsettings.Archivieren.Disable_DOC = False Then
                    Dim ThrVorschau2 As New Thread(AddressOf get_WordInfos)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Worddateien = True
                        .Start()
                    End With
                Else
                    ' Word is disabled, so both Word stages are skipped and the cursor moves from
                    ' 7 to 9, which is PDF.
                    currVorschauThread += 2
                    GoTo NaechsterThread
                End If
            Case 8
                If CUsettings.Archivieren.Disable_DOC = False Then
                    Dim ThrVorschau2 As New Thread(AddressOf get_WordInfos2)
                    With ThrVorschau2
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_Worddateien2 = True
                        .Start()
                    End With
                Else
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
            Case 9
                If CUsettings.Archivieren.Disable_PDF = False Then
                    Dim thrVorschau_PDF As New Thread(AddressOf get_PDFInfos)
                    With thrVorschau_PDF
                        .IsBackground = True
                        .Priority = curr_Arch_Prio
                        .SetApartmentState(ApartmentState.STA)
                        Running_PDFDateien = True
                        .Start()
                    End With
                Else
                    ' PDF is disabled, so the cursor becomes 10, which ends the chain without
                    ' starting a thread.
                    currVorschauThread += 1
                    GoTo NaechsterThread
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prepares the shared state for a new reading pass and starts the first stage. The timer it
    ''' enables later moves the work on to the preview stage.
    ''' </summary>
    Private Sub AlleDateiInfosHolen()

        GBFunc.SystemspeicherOptimierung()
        RamMinimize()

        If DebugInfo Then File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_DI_Info.log", Format(Now, "g") & vbTab & "AlleDateiInfosHolen" & vbNewLine)

        'DateiInfos
        Arr_ExcelDateien = New ArrayList(Liste_Dateien.Count)
        ' Each list is replaced with a new, empty list whose capacity is set to the file count.
        ' This only avoids regrowth; the count stays 0 until entries are added.
        Arr_FileInfos = New ArrayList(Liste_Dateien.Count)
        Arr_FolderInfos = New ArrayList(Liste_Dateien.Count)
        Arr_Symbole = New ArrayList(Liste_Dateien.Count)
        Arr_LEADBilder = New ArrayList(Liste_Dateien.Count)
        Arr_Musikdateien = New ArrayList(Liste_Dateien.Count)
        Arr_StandardBilder = New ArrayList(Liste_Dateien.Count)
        Arr_Textdateien = New ArrayList(Liste_Dateien.Count)
        Arr_Worddateien = New ArrayList(Liste_Dateien.Count)
        Arr_PDFDateien = New ArrayList(Liste_Dateien.Count)
        Arr_SuchIndex = New ArrayList(Liste_Dateien.Count)

        'Für einzelnen Dateien
        For i As Integer = 0 To (Liste_Dateien.Count)
            'Error by 'UnpackFiles'
            If i < Liste_Dateien.Count Then
                ' Removes the ".UnpackError" marker from file names. For example,
                ' "a.txt.UnpackError" becomes "a.txt". The length check requires more than the 12
                ' marker characters, so a name that is only the marker is left as it is. The loop
                ' runs up to Count, and the index guard skips that last value.
                If (Len(Liste_Dateien(i)) > Len(".UnpackError")) AndAlso Microsoft.VisualBasic.Right(CStr(Liste_Dateien(i)), Len(".UnpackError")) = ".UnpackError" Then
                    Liste_Dateien(i) = Microsoft.VisualBasic.Left(CStr(Liste_Dateien(i)), Len(Liste_Dateien(i)) - Len(".UnpackError"))
                End If

            End If
        Next


        'Globale Variablen
        Info_Anz_MusikDateien = 0
        ' All counters start at zero, because the reading threads add to them and the tick copies
        ' them to the labels.
        Info_Anz_OrdnerDateien = 0
        Info_Anz_TextDateien = 0
        Info_Anz_Bilddateien = 0
        Info_Anz_WordDateien = 0
        Info_Anz_Symbole = 0
        Info_Anz_PDF = 0
        Info_Anz_ExcelDateien = 0

        'Vorschauergebnis-Status auf "Läuft"
        lbl_DateiInfos.Text = LangTxt(993)
        img_Status_FileFolder.Image = My.Resources.Vorschau_Erstellen_Laeuft_16

        ' The icon status is changed only when EXE or ICO icon reading is enabled, which matches
        ' the condition the tick uses.
        If CUsettings.Archivieren.Read_EXE_Icon Or CUsettings.Archivieren.Read_ICO_Icon Then
            lbl_Symbole.Text = LangTxt(994)
            img_Status_Symbole.Image = My.Resources.Vorschau_Erstellen_Laeuft_16
        End If

        Dim Thr_Symbole As Thread
        If CUsettings.Archivieren.Read_EXE_Icon Or CUsettings.Archivieren.Read_ICO_Icon Then
            ' The icon thread is started only for enabled icon reading. Its Running_Symbole flag
            ' is set before Start, so the tick does not see the first stage as finished too early.
            Thr_Symbole = New Thread(AddressOf get_Symbole)
            With Thr_Symbole
                .IsBackground = True
                .Priority = curr_Arch_Prio
                .SetApartmentState(ApartmentState.STA)
                Running_Symbole = True
                .Start()
            End With
        End If

        ' The file/folder thread is started on every pass, whatever the icon settings are.
        Dim Thr_FileFolderInfos As New Thread(AddressOf get_FileFolderInfos)
        With Thr_FileFolderInfos
            .IsBackground = True
            .Priority = curr_Arch_Prio
            .SetApartmentState(ApartmentState.STA)
            Running_FileFolder = True
            .Start()
        End With

        ' Turns on the polling timer, which updates the counters and starts the preview stage once
        ' both first-stage flags become False.
        tmr_FolderIconsRead.Enabled = True

        ' Processes pending window messages so the new label texts and status images appear before
        ' control returns.
        My.Application.DoEvents()

    End Sub

#End Region


#End Region

End Class
