' Polls, on each timer tick, the counters and Running_/Done_ flags that the background preview
' threads update, and mirrors them into count labels and per-category check icons. Once every
' Running_ flag is cleared, the timer stops itself, deletes leftover temporary files and reads the
' symbol count from the session folder. It then either restores the form's controls after an abort
' or hands over to EndgueltigeInfos_Erstellen. While threads are still busy, it shows the current
' preview file relative to the session folder. In sequential mode it also starts the next preview
' thread once the current one reports done.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Text
Imports System.Management
Imports System.Threading

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "  Checks all Threads for Status. When all have finished -> Write Catalog to Disk"

    Private Sub tmr_InfoFileRead_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_InfoFileRead.Tick
        If Not CUsettings.Archivieren.Disable_ID3Tag Then
            ' The music count is reassigned on every tick without comparing it to the current
            ' text, unlike the other categories below.
            lbl_Info_MusikDateien.Text = VB.Format(Info_Anz_MusikDateien, "###,###,###,###,##0")
        End If


        Try
            ' The formatted text is compared first, so a label is only reassigned when its count
            ' changed. Exceptions are swallowed so a failed label update never keeps the status
            ' and completion checks below from running.
            If CUsettings.Archivieren.Disable_TXT = False And lbl_Info_Textdateien.Text <> VB.Format(Info_Anz_TextDateien, "###,###,###,###,##0") Then
                lbl_Info_Textdateien.Text = VB.Format(Info_Anz_TextDateien, "###,###,###,###,##0")

            End If

            If CUsettings.Archivieren.Disable_PIC = False And lbl_Info_Bilddateien.Text <> VB.Format(Info_Anz_Bilddateien, "###,###,###,###,##0") Then
                lbl_Info_Bilddateien.Text = VB.Format(Info_Anz_Bilddateien, "###,###,###,###,##0")
            End If

            If CUsettings.Archivieren.Disable_XLS = False And lbl_Info_ExcelDateien.Text <> VB.Format(Info_Anz_ExcelDateien, "###,###,###,###,##0") Then
                lbl_Info_ExcelDateien.Text = VB.Format(Info_Anz_ExcelDateien, "###,###,###,###,##0")
            End If

            If CUsettings.Archivieren.Disable_DOC = False And lbl_Info_WordDateien.Text <> VB.Format(Info_Anz_WordDateien, "###,###,###,###,##0") Then
                lbl_Info_WordDateien.Text = VB.Format(Info_Anz_WordDateien, "###,###,###,###,##0")
            End If

            If CUsettings.Archivieren.Disable_PDF = False And lbl_Info_PDFDateien.Text <> VB.Format(Info_Anz_PDF, "###,###,###,###,##0") Then
                lbl_Info_PDFDateien.Text = VB.Format(Info_Anz_PDF, "###,###,###,###,##0")
            End If
        Catch ex As Exception
        End Try


        ' Tag "1" marks an icon as already switched, so the check image is assigned only once per
        ' category. A category disabled in the settings never gets a check.
        If Not Running_PDFDateien And img_Status_PDFDateien.Tag <> "1" And CUsettings.Archivieren.Disable_PDF = False Then
            img_Status_PDFDateien.Tag = "1"
            img_Status_PDFDateien.Image = My.Resources.Gruener_Haken_16
        End If

        If Not Running_ExcelDateien And img_Status_ExcelDateien.Tag <> "1" And CUsettings.Archivieren.Disable_XLS = False Then
            img_Status_ExcelDateien.Tag = "1"
            img_Status_ExcelDateien.Image = My.Resources.Gruener_Haken_16
        End If

        ' Pictures are done only when both picture threads, LEAD and standard, have finished.
        If Not Running_LEADBilder And Not Running_StandardBilder And img_Status_BildDateien.Tag <> "1" And CUsettings.Archivieren.Disable_PIC = False Then
            img_Status_BildDateien.Tag = "1"
            img_Status_BildDateien.Image = My.Resources.Gruener_Haken_16
        End If

        If Not Running_Musikdateien And img_Status_MusikDateien.Tag <> "1" And CUsettings.Archivieren.Disable_ID3Tag = False Then
            img_Status_MusikDateien.Tag = "1"
            img_Status_MusikDateien.Image = My.Resources.Gruener_Haken_16
        End If

        ' Text files are handled by two threads, and both must have stopped before the check
        ' appears.
        If Not Running_Textdateien And Not Running_Textdateien2 And img_Status_TextDateien.Tag <> "1" And CUsettings.Archivieren.Disable_TXT = False Then
            img_Status_TextDateien.Tag = "1"
            img_Status_TextDateien.Image = My.Resources.Gruener_Haken_16
        End If

        If Not Running_Worddateien And Not Running_Worddateien2 And img_Status_WordDateien.Tag <> "1" And CUsettings.Archivieren.Disable_DOC = False Then
            img_Status_WordDateien.Tag = "1"
            img_Status_WordDateien.Image = My.Resources.Gruener_Haken_16
        End If

        'Ist Gadget aktiv?
        If FrmIsGadget Then
            ' Adds the counts of all categories, including symbols, for the gadget's single total.
            Dim allDateien As Double
            allDateien = Info_Anz_TextDateien + Info_Anz_Bilddateien + Info_Anz_ExcelDateien + Info_Anz_WordDateien + Info_Anz_PDF + Info_Anz_MusikDateien + Info_Anz_Symbole

            ' Builds centered HTML markup with the folder count and the total file count under
            ' language texts 990 and 991.
            lbl_GadgetInfo.Text = "<p align='center'>" & GB_Helper.LangTxt(990) & "<br/><b>" & VB.Format(Info_Anz_OrdnerDateien, "") & "</b><br/>" & GB_Helper.LangTxt(991) & "<br/><b>" & VB.Format(allDateien, "") & "</b></p>"
        End If


        'Alle Threads fertig?
        If Not Running_Musikdateien And Not Running_FileFolder And Not Running_Textdateien And Not Running_Textdateien2 And Not Running_StandardBilder And Not Running_LEADBilder And Not Running_ExcelDateien And Not Running_Worddateien And Not Running_Worddateien2 And Not Running_Symbole And Not Running_PDFDateien Then


            ' The timer is disabled first because the DoEvents calls below can pump further Tick
            ' events. Without this, the completion block could run again re-entrantly.
            tmr_InfoFileRead.Enabled = False
            If DebugInfo = True Then
                System.IO.File.AppendAllText(DebugFolder & VB.Format(VB.Now, "HHmmssffff") & "_VF_Info.log", VB.Format(VB.Now, "g") & vbTab & "Vorschauen erstellt." & vbNewLine)

            End If


            PreviewFilename = ""
            lbl_currFilename.Text = GB_Helper.LangTxt(992)

            Dim Sfiles() As String
            ' Removes leftover PSD*.tmp files from the temp folder. A file that cannot be deleted,
            ' for example because it is still locked, is skipped silently.
            Sfiles = System.IO.Directory.GetFiles(GB_Helper.GBFF.TempPath(), "PSD*.tmp", System.IO.SearchOption.TopDirectoryOnly)
            If Not Sfiles Is Nothing Then
                If Sfiles.Length > 0 Then
                    For i As Integer = 0 To UBound(Sfiles)
                        Try
                            System.IO.File.Delete(Sfiles(i))
                        Catch ex As Exception
                        End Try
                        ' i / 50 equals i \ 50 only when i is a multiple of 50 (0, 50, 100, ...).
                        ' So the UI gets a DoEvents after every 50 deletions.
                        If i / 50 = i \ 50 Then My.Application.DoEvents()
                    Next i
                End If
            End If


            ' The same cleanup is repeated for pdfbox*tmp files.
            Sfiles = System.IO.Directory.GetFiles(GB_Helper.GBFF.TempPath(), "pdfbox*tmp", System.IO.SearchOption.TopDirectoryOnly)
            If Not Sfiles Is Nothing Then
                If Sfiles.Length > 0 Then
                    For i As Integer = 0 To UBound(Sfiles)
                        Try
                            System.IO.File.Delete(Sfiles(i))
                        Catch ex As Exception
                        End Try
                        If i / 50 = i \ 50 Then My.Application.DoEvents()
                    Next i
                End If
            End If


            'Anzahl Symbole einlesen:
            Try
                ' Val yields 0 for non-numeric content. If the file is missing, the exception is
                ' swallowed and Info_Anz_Symbole keeps its previous value.
                Info_Anz_Symbole = Val(System.IO.File.ReadAllText(GB_Helper.SessionTemp & currDiskID & "\IcCount.nfo", System.Text.Encoding.Unicode))
            Catch x As Exception
            End Try
            If CUsettings.Archivieren.Read_EXE_Icon Or CUsettings.Archivieren.Read_ICO_Icon Then
                ' The symbol label is updated only when EXE or ICO icon reading is enabled.
                lbl_Info_Symbole.Text = VB.Format(Info_Anz_Symbole, "###,###,###,###,##0")
            End If

            Try
                ' The count file is deleted after reading, so a later run cannot pick up a stale
                ' value.
                System.IO.File.Delete(GB_Helper.SessionTemp & currDiskID & "\IcCount.nfo")
            Catch x As Exception
            End Try


            ' A disabled cancel button is treated as the abort case. Temp data is cleaned, an
            ' audible signal plays, the disabled controls and the window's control box are
            ' re-enabled, the selected drive button is unchecked, and the empty tab is shown.
            If btn_EinlesenAbbrechen.Enabled = False Then
                TempBereinigen()

                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)

                Panel_OKAbbrechen.Enabled = True
                ItemPanel1.Enabled = True
                btn_RefreshDriveList.Enabled = True
                Me.ControlBox = True
                btn_EinlesenAbbrechen.Enabled = True
                If SelectedDriveButton IsNot Nothing Then
                    SelectedDriveButton.Checked = False
                End If
                Me.TabControl1.SelectedTab = Tab_Nix
                GB_Helper.GBFunc.SpeicherbedarfMinimieren()
                lbl_AbbruchInfo.Visible = False

            Else

                'Die Thread - wurden nicht abgebrochen! vielleicht waren es weniger Dateien, als die "reserve" im Dateikatalog,
                ' Vielleicht gabs auch einfach viel zu wenig Verzeichnisse und Dateien
                lbl_AbbruchInfo.Visible = False
                ' In the non-aborted path, the final processing is handed to
                ' EndgueltigeInfos_Erstellen.
                EndgueltigeInfos_Erstellen()
            End If


        Else

            'Aktuelle Vorschaudatei auffrischen:
            If Len(PreviewFilename) > Len(GB_Helper.SessionTemp & currDiskID) Then
                ' Strips the session folder prefix, compared case-insensitively. For example, with
                ' SessionTemp & currDiskID = "C:\T\D1" (7 chars), "c:\t\D1\a.txt" becomes
                ' "\a.txt". Names not under that folder are shown unchanged.
                If LCase(VB.Left(PreviewFilename, Len(GB_Helper.SessionTemp & currDiskID))) = LCase(GB_Helper.SessionTemp & currDiskID) Then
                    PreviewFilename = VB.Right(PreviewFilename, Len(PreviewFilename) - Len(GB_Helper.SessionTemp & currDiskID))
                End If
            End If
            ' Reassigning only on change avoids repainting the label on every tick.
            If lbl_currFilename.Text <> PreviewFilename Then
                lbl_currFilename.Text = PreviewFilename
            End If

            ' In sequential mode, currVorschauThread (1 to 9) names the thread currently expected
            ' to run. The next one starts only when that thread's Running_ flag is False and its
            ' Done_ flag is True. The Done_ check keeps the chain from advancing before the thread
            ' has actually run. Any other value of currVorschauThread never advances.
            If Not VorschauenGleichzeitigErstellen Then
                Select Case currVorschauThread
                    Case 1
                        If Running_Musikdateien = False And Done_Musik = True Then
                            ' StarteNaechstenVorschauThread is called once here. The Done_ and
                            ' Running_ flags it or the next thread sets decide what later ticks
                            ' see.
                            StarteNaechstenVorschauThread()
                        End If
                    Case 2
                        If Running_Textdateien = False And Done_Text1 = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 3
                        If Running_Textdateien2 = False And Done_Text2 = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 4
                        If Running_LEADBilder = False And Done_BilderLEAD = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 5
                        If Running_StandardBilder = False And Done_BilderStandard = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 6
                        If Running_ExcelDateien = False And Done_Excel = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 7
                        If Running_Worddateien = False And Done_Word1 = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 8
                        If Running_Worddateien2 = False And Done_Word2 = True Then
                            StarteNaechstenVorschauThread()
                        End If
                    Case 9
                        ' The PDF thread is the last case, so after it only the all-finished check
                        ' above ends the cycle.
                        If Running_PDFDateien = False And Done_PDF = True Then
                            StarteNaechstenVorschauThread()
                        End If
                End Select

            End If

        End If


    End Sub

#End Region

#Region "            Designer Objects"
#End Region

End Class
