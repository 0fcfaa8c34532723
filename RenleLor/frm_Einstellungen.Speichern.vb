' Saves and applies the choices made in the settings dialog, and tracks whether there are unsaved
' changes. Once LoadComplete is set, each control's change handler enables btn_Uebernehmen, and
' that button's Enabled state serves as the dirty flag: its EnabledChanged handler copies the
' state onto OK and relabels the cancel button. Applying copies control values into GlobalSettings
' (only with Windows administrator rights) and CUsettings, and persists both through WP. It then
' applies CPU affinity, process priority, attribute colours and, when it changed, the colour
' scheme to the running process and the main form. Moving the database checks the chosen target
' and then hands the copy to a background thread, which a timer watches through shared fields.
Partial Public Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Writes every control value back into the settings objects, saves them, and then pushes the
    ''' results into the running process and open views. Saving comes before applying, so a failure
    ''' while applying affinity or priority never prevents the settings from being stored.
    ''' </summary>
    Private Sub Einstellungen_Speichern()

        ' Global settings affect all users, so they are written and saved only when the process
        ' has Windows administrator rights. Without those rights, the admin-only controls are
        ' simply not read.
        Dim IsAdminMode As Boolean = GBFunc.WindowsAdministratorRights()
        Dim VisStyleChanged As Boolean = False 'Schemaänderung
        'Schemaänderung kann Darstellungsfehler hervorrufen...daher muss die VisualStyle neu geladen werden (Tabstrip, Tab, Farbnodes usw.)

        'Global_Settings
        If IsAdminMode Then
            'Nur bei Administratoren
            GlobalSettings.DisableAutoupdateSearch = chk_UpdateService.Checked

            '--------------------------------------------------------------------------------------------
            'DB-Ordner
            '--------------------------------------------------------------------------------------------

            GlobalSettings.Ordner_Datenbank = txt_DBOrdner.Text

            ' The combo order differs from the stored codes. Index 0 is stored as 3 (RealTime),
            ' index 1 or no selection (-1) as 0 (High), index 2 as 1 (Normal) and index 3 as 2
            ' (BelowNormal). The Select further down must decode the same codes.
            Select Case cbo_ProzessPrio.SelectedIndex
                Case 0
                    GlobalSettings.ProzessPrioritaet = 3
                Case 2
                    GlobalSettings.ProzessPrioritaet = 1
                Case 3
                    GlobalSettings.ProzessPrioritaet = 2
                Case Else
                    GlobalSettings.ProzessPrioritaet = 0 '(== cbo_ProzessPrio.SelectedIndex Case 1)
            End Select

            ' The mask is rebuilt from zero each time so that cores unchecked since the last save
            ' drop out of it.
            GlobalSettings.CPUCores = 0
            For A As Integer = 0 To ItemPanel_CPUCores.Items.Count - 1
                ' The summed Tag values become the processor affinity bitmask further down. For
                ' example, if the checked items carry tags 1 and 4, CPUCores is 5.
                If CType(ItemPanel_CPUCores.Items(A), DevComponents.DotNetBar.CheckBoxItem).Checked Then GlobalSettings.CPUCores += Val(CType(ItemPanel_CPUCores.Items(A), DevComponents.DotNetBar.CheckBoxItem).Tag)
            Next

            ' Called only inside the admin branch, so global settings are persisted only under
            ' administrator rights.
            WP.Save_Global_Settings("")
        End If

        '--------------------------------------------------------------------------------------------
        'User_Settings
        '--------------------------------------------------------------------------------------------
        CUsettings.ToolTipps.DisabledAll = chk_DisableTooltipps.Checked
        ' The checkbox asks for the warning to be shown, while the setting stores its suppression,
        ' hence the negation.
        CUsettings.NoHintDangerFile = (chk_WarnungGefDateitypen.Checked = False)
        CUsettings.Suchen.DoubleClickOpenFile = chk_Suchopt_OpenFile.Checked
        ' -1 is the fallback if reading SelectedIndex throws; it lands in Case Else and selects
        ' Blue.
        Dim NewColorScheme As Integer = -1
        Try
            NewColorScheme = cbo_Farbschema.SelectedIndex
        Catch ex As Exception
        End Try
        ' Index 1 gives Black, 2 Silver, 3 VistaGlass, and anything else (0 or -1) Blue.
        ' VisStyleChanged is raised only when the stored scheme really differs, so re-saving the
        ' same scheme does not restyle the main form.
        Select Case NewColorScheme
            Case 1
                If CUsettings.ColorSchema <> DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black Then VisStyleChanged = True
                CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black
            Case 2
                If CUsettings.ColorSchema <> DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver Then VisStyleChanged = True
                CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
            Case 3
                If CUsettings.ColorSchema <> DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass Then VisStyleChanged = True
                CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass
            Case Else
                If CUsettings.ColorSchema <> DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue Then VisStyleChanged = True
                CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
        End Select

        ' SelectedItem is Nothing when no colour is picked, so ToString throws. The empty Catch
        ' then keeps the previously stored colour name. The same holds for the three blocks below.
        Try
            CUsettings.FMain.AttrFarbe_Compressed = cbo_FarbeCompressed.SelectedItem.ToString
        Catch ex As Exception
        End Try
        Try
            CUsettings.FMain.AttrFarbe_Encrypted = cbo_FarbeEncrypted.SelectedItem.ToString
        Catch ex As Exception
        End Try
        Try
            CUsettings.FMain.AttrFarbe_Hidden = cbo_FarbeHidden.SelectedItem.ToString
        Catch ex As Exception
        End Try
        Try
            CUsettings.FMain.AttrFarbe_System = cbo_FarbeSystem.SelectedItem.ToString
        Catch ex As Exception
        End Try

        '--------------------------------------------------------------------------------------------
        'Archivier-Einstellungen
        '--------------------------------------------------------------------------------------------
        CUsettings.Archivieren.DisablePWDFrage = chk_Disable_ZippPwd.Checked
        ' These checkboxes express "enabled" while the settings store "disabled", so each value is
        ' negated. The same pattern runs through the Disable_ settings below.
        CUsettings.Archivieren.MutiThreading_Disabled = Not chk_Arch_MutiThread.Checked
        CUsettings.Archivieren.Read_EXE_Icon = chk_ReadEXEIco.Checked
        CUsettings.Archivieren.Read_ICO_Icon = chk_ReadICOIco.Checked

        '--------------------------------------------------------------------------------------------
        'AudioCD CDText (Alben-CDs)
        CUsettings.Archivieren.DisableAudioCDCDText = Not chk_AudioCD_CDText.Checked
        'AudioCD FreeDB-Archivierung
        CUsettings.Archivieren.DisableAudioCDFreedb = Not chk_AudioCD_Freedb.Checked
        '--------------------------------------------------------------------------------------------
        'Dokumente Word
        CUsettings.Archivieren.Disable_DOC = Not chk_Archivieren_DOC.Checked
        'Pictures
        CUsettings.Archivieren.Disable_PIC = Not chk_Archivieren_PIC.Checked
        'Plaintext
        CUsettings.Archivieren.Disable_TXT = Not chk_Archivieren_TXT.Checked
        'Dokumente Excel/OO
        CUsettings.Archivieren.Disable_XLS = Not chk_Archivieren_XLS.Checked

        ' The numeric limits are saved even when their checkbox is off. The checkbox only disables
        ' the input, and the value is kept for the next time it is switched on.
        CUsettings.Archivieren.DOC_Length = CInt(Num_Archivieren_DOC.Value) 'Mindestzeile
        CUsettings.Archivieren.PIC_Size = CInt(Num_Archivieren_PIC.Value)
        CUsettings.Archivieren.TXT_Length = CInt(Num_Archivieren_TXT.Value) 'Länge
        CUsettings.Archivieren.XLS_Rows = CInt(Num_Archivieren_XLS.Value) 'Mindestzeilen
        '------------------------------------------------------------------
        'ID3Tag
        CUsettings.Archivieren.Disable_ID3Tag = Not chk_Archivieren_ID3Tag.Checked
        ' Stores the raw slider position, which the slider handler further down labels for -3
        ' through 1.
        CUsettings.Archivieren.ProcessPrio = SliderArchivierenPrioritaet.Value
        '------------------------------------------------------------------
        CUsettings.Archivieren.Disable_ZIP = Not chk_Zip_Ordner.Checked
        CUsettings.Archivieren.Disable_RAR = Not chk_RAR_Ordner.Checked
        CUsettings.Archivieren.Disable_CAB = Not chk_CAB_Ordner.Checked
        '------------------------------------------------------------------
        'PDF
        CUsettings.Archivieren.Disable_PDF = Not chk_Archivieren_PDF.Checked
        CUsettings.Archivieren.PDF_Length = CInt(Num_Archivieren_PDF.Value) 'Mindestzeile
        '------------------------------------------------------------------
        CUsettings.Archivieren.MaxMB = Num_Archivieren_maxMB.Value
        '--------------------------------------------------------
        'Mindesgrössen (Bilder)
        CUsettings.Archivieren.minSize_Bild = Num_Archivieren_minBild.Value
        'Mindesgrössen (Excel)
        CUsettings.Archivieren.minSize_Excel = Num_Archivieren_minExcel.Value
        'Mindesgrössen (ID3)
        CUsettings.Archivieren.minSize_ID3 = Num_Archivieren_minID3.Value
        'Mindesgrössen (PDF)
        CUsettings.Archivieren.minSize_PDF = Num_Archivieren_minPDF.Value
        'Mindesgrössen (TXT)
        CUsettings.Archivieren.minSize_TXT = Num_Archivieren_minTXT.Value
        'Mindesgrössen (Word)
        CUsettings.Archivieren.minSize_Word = Num_Archivieren_minWord.Value
        '--------------------------------------------------------
        WP.Save_CU_Settings("")

        ' Pushes the saved autocomplete list into the main form's search box so it takes effect
        ' without a restart.
        frmMain.txt_Benutzersuche.AutoCompleteCustomSource = CUsettings.Suchen.AutoComplete

        'PRIORITÄT SETZEN (main.vb + frm_Einstellungen muss übereinstimmen!)
        Try 'Multicore-Zuweisung global ändern
            ' Affinity and priority are applied from GlobalSettings even for non-admins, who
            ' therefore get the previously stored values. If the OS rejects the mask, the empty
            ' Catch keeps the current affinity.
            Dim P As Process = Process.GetCurrentProcess
            Dim CPU_Cores As New IntPtr(GlobalSettings.CPUCores)
            P.ProcessorAffinity = CPU_Cores
        Catch ex As Exception
            'Some processors can't be set :)
        End Try
        Try 'Prozesspriorität global ändern
            ' Decodes the codes written above: 1 Normal, 2 BelowNormal, 3 RealTime, and 0 or any
            ' other value High. Any exception from setting the class is swallowed.
            Select Case GlobalSettings.ProzessPrioritaet
                Case 1
                    Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.Normal
                Case 2
                    Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.BelowNormal
                Case 3
                    Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.RealTime
                Case Else
                    Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
            End Select
        Catch ex As Exception

        End Try

        '--------------------------------------------------------

        NodeStyle_Compressed.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Compressed)
        ' Restyles the existing node and grid styles from the saved colour names, so the views
        ' recolour without being rebuilt.
        NodeStyle_Encrypted.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Encrypted)
        NodeStyle_Hidden.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Hidden)
        NodeStyle_System.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_System)

        GridCS_Compressed.ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Compressed)
        GridCS_Encrypted.ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Encrypted)
        GridCS_Hidden.ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Hidden)
        GridCS_System.ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_System)

        ' Runs last, after all settings are stored, so the main form restyles itself with the new
        ' CUsettings.ColorSchema already in place.
        If VisStyleChanged Then frmMain.SetVisStyle() 'ColorScheme Changed

    End Sub

    ''' <summary>
    ''' Disabling the apply button after saving clears the dirty flag. Through EnabledChanged this
    ''' also disables OK and switches the cancel caption to "close".
    ''' </summary>
    Private Sub btn_Uebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Uebernehmen.Click
        Einstellungen_Speichern()
        btn_Uebernehmen.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps OK in step with the dirty flag, so OK can be clicked only when something has changed
    ''' and would be saved.
    ''' </summary>
    Private Sub btn_Uebernehmen_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Uebernehmen.EnabledChanged

        btn_OK.Enabled = btn_Uebernehmen.Enabled
        If btn_Uebernehmen.Enabled = False Then
            btn_Abbrechen.Text = LangTxt(1315) 'Schließen
        Else
            btn_Abbrechen.Text = LangTxt(2) 'Cancel
        End If

    End Sub

    ''' <summary>
    ''' Reuses the apply path so that OK and apply save identically, then closes the dialog with an
    ''' OK result.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        btn_Uebernehmen_Click(sender, e)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#Region "System/Einstellungen"

    Private Sub chk_UpdateService_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_UpdateService.CheckedChanged
        ' The LoadComplete guard keeps the initial population of the controls from marking the
        ' dialog dirty. Every change handler in this file uses the same guard.
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_UpdateService_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_UpdateService.EnabledChanged
        ' Greys the caption when the checkbox is disabled; there is no branch for enabling it
        ' again.
        If chk_UpdateService.Enabled = False Then
            chk_UpdateService.TextColor = Color.Silver
        End If
    End Sub
#End Region

#Region "Archivieren"

    Private Sub chk_AudioCD_Freedb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AudioCD_Freedb.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_AudioCD_CDText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AudioCD_CDText.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_TXT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_TXT.CheckedChanged
        ' Enabling the numeric input together with its checkbox keeps the limit editable only
        ' while that file type is archived. The same pairing is used for DOC, XLS, PIC and PDF
        ' below.
        Num_Archivieren_TXT.Enabled = chk_Archivieren_TXT.Checked
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_DOC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_DOC.CheckedChanged
        Num_Archivieren_DOC.Enabled = chk_Archivieren_DOC.Checked
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_XLS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_XLS.CheckedChanged
        Num_Archivieren_XLS.Enabled = chk_Archivieren_XLS.Checked
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_PIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_PIC.CheckedChanged
        Num_Archivieren_PIC.Enabled = chk_Archivieren_PIC.Checked
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub Num_Archivieren_TXT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Num_Archivieren_TXT.ValueChanged
        ' The Enabled check means that value changes while the input is disabled do not mark the
        ' dialog dirty.
        If Num_Archivieren_TXT.Enabled And LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_DOC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Num_Archivieren_DOC.ValueChanged
        If Num_Archivieren_DOC.Enabled And LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_XLS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Num_Archivieren_XLS.ValueChanged
        If Num_Archivieren_XLS.Enabled And LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_PIC_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Num_Archivieren_PIC.ValueChanged
        If Num_Archivieren_PIC.Enabled And LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_ID3Tag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_ID3Tag.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub SliderArchivierenPrioritaet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderArchivierenPrioritaet.ValueChanged
        ' Labels positions -3 through 1 with language texts. Any other value leaves the previous
        ' label in place, but still marks the dialog dirty.
        Select Case SliderArchivierenPrioritaet.Value
            Case -3
                SliderArchivierenPrioritaet.Text = LangTxt(1339)
            Case -2
                SliderArchivierenPrioritaet.Text = LangTxt(1340)
            Case -1
                SliderArchivierenPrioritaet.Text = LangTxt(1341)
            Case 0
                SliderArchivierenPrioritaet.Text = LangTxt(1342)
            Case 1
                SliderArchivierenPrioritaet.Text = LangTxt(1343)
        End Select

        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Zip_Ordner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Zip_Ordner.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_RAR_Ordner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_RAR_Ordner.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_CAB_Ordner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CAB_Ordner.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

#End Region

#Region "Ansicht"

    '**************************************************
    '*Dateiliste
    '**************************************************
    Private Sub chk_PreviewDoppelklick_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PreviewDoppelklick.CheckedChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Archivieren_PDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Archivieren_PDF.CheckedChanged
        Num_Archivieren_PDF.Enabled = chk_Archivieren_PDF.Checked
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub Num_Archivieren_PDF_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Num_Archivieren_PDF.ValueChanged
        If Num_Archivieren_PDF.Enabled And LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub cbo_FarbeCompressed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FarbeCompressed.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub cbo_FarbeEncrypted_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FarbeEncrypted.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub cbo_FarbeHidden_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FarbeHidden.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub cbo_FarbeSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FarbeSystem.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub cbo_Farbschema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Farbschema.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

#End Region

#Region "Erweitert"

    ''' <summary>
    ''' Keeps at least one core selected. With fewer than two cores checked, the checked item is
    ''' locked so it cannot be unchecked. With two or more checked, every item is unlocked again.
    ''' Example: of four cores, one is checked, so that one is disabled; checking a second brings
    ''' the count to 2 and all four are enabled. With none checked, nothing is locked.
    ''' </summary>
    Private Sub CPUCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If LoadComplete Then btn_Uebernehmen.Enabled = True

        Dim AktivierteKerne As Integer = 0
        For A As Integer = 0 To ItemPanel_CPUCores.Items.Count - 1
            With CType(ItemPanel_CPUCores.Items(A), DevComponents.DotNetBar.CheckBoxItem)
                If .Checked Then AktivierteKerne += 1
            End With
        Next
        If AktivierteKerne < 2 Then
            'Alle abgehakten (=aktivierten) Items deaktivieren
            For A As Integer = 0 To ItemPanel_CPUCores.Items.Count - 1
                With CType(ItemPanel_CPUCores.Items(A), DevComponents.DotNetBar.CheckBoxItem)
                    If .Checked Then .Enabled = False
                End With
            Next
        Else
            'Alle auf aktiviert stellen
            For A As Integer = 0 To ItemPanel_CPUCores.Items.Count - 1
                With CType(ItemPanel_CPUCores.Items(A), DevComponents.DotNetBar.CheckBoxItem)
                    .Enabled = True
                End With
            Next
        End If

    End Sub

    Private Sub cbo_ProzessPrio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_ProzessPrio.SelectedIndexChanged
        If LoadComplete Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub btn_DBVerschieben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DBVerschieben.Click
        'Sicheren Ordner wählen
        With FolderBrowserDialog1
            ' Opens at the current database folder. The variable named QuellOrdner below holds the
            ' chosen target, while the form field Me.QuellOrdner later receives the current folder
            ' as the source.
            .Description = LangTxt(1344) 'Datenbank-Ordner (inkl. Unterverzeichnisse) verschieben
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = GlobalSettings.Ordner_Datenbank
            .ShowNewFolderButton = True
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim QuellOrdner As String = .SelectedPath
                If Trim(QuellOrdner) = "" Then Exit Sub
                ' A trailing backslash is appended before comparing, so the target matches the
                ' stored folder path, which this comparison expects to end in a backslash.
                If Microsoft.VisualBasic.Right(QuellOrdner, 1) <> "\" Then QuellOrdner += "\"
                If LCase(QuellOrdner) = LCase(GlobalSettings.Ordner_Datenbank) Then Exit Sub
                ' Rejects any target inside the work path, the programs folder or the Windows
                ' folder using a case-insensitive prefix test. The length check keeps Left from
                ' comparing a shorter path against a longer prefix.
                If Len(QuellOrdner) >= Len(Arbeitspfad) Then
                    If LCase(Microsoft.VisualBasic.Left(QuellOrdner, Len(Arbeitspfad))) = LCase(Arbeitspfad) Then
                        GBFunc.GBmsg(LangTxt(1345), LangTxt(1346), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                If Len(QuellOrdner) >= Len(Folders.ProgrammeOrdner) Then
                    If LCase(Microsoft.VisualBasic.Left(QuellOrdner, Len(Folders.ProgrammeOrdner))) = LCase(Folders.ProgrammeOrdner) Then
                        GBFunc.GBmsg(LangTxt(1345), LangTxt(1346), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                If Len(QuellOrdner) >= Len(Folders.WindowsFolder) Then
                    If LCase(Microsoft.VisualBasic.Left(QuellOrdner, Len(Folders.WindowsFolder))) = LCase(Folders.WindowsFolder) Then
                        GBFunc.GBmsg(LangTxt(1345), LangTxt(1346), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

                ' For a mapped network drive letter, the three-character drive prefix (for example
                ' "Z:\") is replaced by the UNC path the letter points to. If no UNC path is
                ' found, the drive-letter path is kept.
                If Mid(QuellOrdner, 2, 1) = ":" Then
                    Dim DrvInf As DrvIfo = GBFF.GetDriveInfos(Microsoft.VisualBasic.Left(QuellOrdner, 1))
                    If DrvInf.DriveType = IO.DriveType.Network Then
                        Dim SendeOrdner As String = GBFF.UNCPathFromDriveLetter(Microsoft.VisualBasic.Left(QuellOrdner, 1))
                        If SendeOrdner <> "" Then
                            QuellOrdner = SendeOrdner & Microsoft.VisualBasic.Right(QuellOrdner, Len(QuellOrdner) - 3)
                        End If
                    End If
                End If

                ' Appends the trailing backslash again, because the UNC substitution can leave the
                ' path without one.
                If Microsoft.VisualBasic.Right(QuellOrdner, 1) <> "\" Then QuellOrdner += "\"

                ' A target that already holds a database file is refused, so an existing database
                ' there is never overwritten.
                If IO.File.Exists(QuellOrdner & "RenleLor_DB.dscdb") Then
                    'Ziel enthält bereits eine Kopie der Datenbank!
                    GBFunc.GBmsg(LangTxt(1347), LangTxt(1348), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                    Exit Sub
                End If

                Dim DoIt As Boolean = True
                If IO.Directory.Exists(QuellOrdner) Then
                    Dim ordnerdateien(-1) As String
                    Dim unterordner(-1) As String
                    Try
                        ' If listing fails, the array keeps its empty initial value, so an
                        ' unreadable folder counts as empty and no deletion question is asked.
                        ordnerdateien = IO.Directory.GetFiles(QuellOrdner, "*.*", IO.SearchOption.TopDirectoryOnly)
                    Catch ex As Exception
                    End Try
                    Try
                        unterordner = IO.Directory.GetDirectories(QuellOrdner, "*.*", IO.SearchOption.TopDirectoryOnly)
                    Catch ex As Exception
                    End Try
                    If Not ordnerdateien Is Nothing Or Not unterordner Is Nothing Then
                        ' A target that is not empty needs a Yes before the move proceeds;
                        ' answering No cancels it.
                        If ordnerdateien.Length + unterordner.Length > 0 Then
                            'Quellordner enthält Dateien / Unterordner => löschen?
                            If GBFunc.GBmsg(LangTxt(1349), LangTxt(1350), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = MsgBoxResult.No Then
                                DoIt = False
                            End If
                        End If
                    End If
                End If
                ' A final OK/Cancel confirmation is asked even for an empty or new target folder.
                If DoIt Then
                    'Vorgang starten
                    If GBFunc.GBmsg(LangTxt(1351), LangTxt(1352), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkCancel, 1, False, False, "", False, "", 30, False) = MsgBoxResult.Cancel Then
                        DoIt = False
                    End If
                End If

                If DoIt = True Then
                    ' The buttons and panels are disabled so that settings cannot be saved, and a
                    ' second move cannot start, while the copy thread is running.
                    PanelButtons.Enabled = False
                    ItemPanel1.Enabled = False
                    btn_DBVerschieben.Enabled = False
                    btn_AndereDB.Enabled = False

                    PanelWirdVerschoben.Visible = True
                    ' The shared result flags and the progress counter are reset before the thread
                    ' starts, so the watching timer cannot read values left over from an earlier
                    ' move.
                    AllesErfolgreichVerschoben = False

                    Me.QuellOrdner = GlobalSettings.Ordner_Datenbank
                    Me.ZielOrdner = QuellOrdner
                    DBverschiebenBeendet = False

                    ProgressBar1.Value = 0
                    ProgressBar1.Text = ""
                    ProgressBar1.TextVisible = True
                    DBmoveProgress = 0

                    ' The timer is started before the thread, so completion is observed even if
                    ' MoveDB finishes at once.
                    tmr_WartenAufDBVerschiebenBeendet.Enabled = True 'Ablaufkontrolle

                    Dim MoveDBThread As New System.Threading.Thread(AddressOf MoveDB)
                    With MoveDBThread
                        ' As a background thread, it does not keep the process alive if the
                        ' application exits. The thread is set to STA before Start, which is
                        ' required because the apartment state can only be set before a thread
                        ' starts.
                        .IsBackground = True
                        .SetApartmentState(System.Threading.ApartmentState.STA)
                        .Priority = System.Threading.ThreadPriority.Normal
                        .Start()
                    End With
                End If
            End If
        End With
    End Sub

#End Region


End Class
