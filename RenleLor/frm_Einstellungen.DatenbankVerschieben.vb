' Lets the user move the database to a new folder, switch to another database folder, and reset
' user settings, system icons and autocomplete entries; it also localizes the settings form and
' handles small change and help events. MoveDB reads the disk IDs, deletes and recreates the
' target folder, copies the main database file to the temp folder, and moves the per-disk files.
' It reports through DBmoveProgress and DBverschiebenBeendet. tmr_WartenAufDBVerschiebenBeendet
' polls those two values, then points the settings at ZielOrdner and closes the form for a
' restart. The registry values MoveDB and RemoveFolder record the file copy and the folders that
' are still left to remove.
Imports System.Data.OleDb
Imports System.IO
Imports DevComponents.DotNetBar

Partial Public Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Set by MoveDB when the main file copy or any file move fails, and read by the timer to
    ''' decide whether QuellOrdner goes on the RemoveFolder list. No shown code resets it, so once
    ''' set it stays True for the life of this form instance.
    ''' </summary>
    Private DBverschiebenFehler As Boolean = False


    ''' <summary>
    ''' Builds the file list, clears the cache and target folders, and relocates the files.
    ''' FolderList(0) is the main database in QuellOrdner; it is copied to the temp folder rather
    ''' than moved, and the registry MoveDB value records that copy and its final place. Entries 1
    ''' and later are moved one by one. The method ends by setting progress to 100 and raising
    ''' DBverschiebenBeendet, which the timer waits for.
    ''' </summary>
    Private Sub MoveDB()
        ' Blocks while WP.KillCacheBuilder is True, pumping messages so the UI and whatever clears
        ' the flag keep running.
        Do While WP.KillCacheBuilder = True
            Windows.Forms.Application.DoEvents()
        Loop

        Dim StromOnlineModeList As New ArrayList

        Dim DBConnection As OleDbConnection = New OleDbConnection(oConnConStr)
        Dim DBCommand As New OleDbCommand
        DBCommand.Connection = DBConnection
        Dim rd As OleDbDataReader = Nothing

        ' Collects every non-empty DiskID. There is no Catch, so an open or read error leaves
        ' MoveDB before any folder or file is touched, and DBverschiebenBeendet is not set.
        DBCommand.CommandText = "SELECT DiskID FROM DiskList"
        Try
            DBConnection.Open()
            rd = DBCommand.ExecuteReader
            Dim tmp_DiskID As String
            Do While rd.Read
                tmp_DiskID = rd.GetString(rd.GetOrdinal("DiskID"))
                If tmp_DiskID <> "" Then StromOnlineModeList.Add(tmp_DiskID)
            Loop
        Finally
            ' The Finally block closes the reader and the connection even when reading throws. The
            ' reader stays Nothing if ExecuteReader failed, hence the check.
            If rd IsNot Nothing Then rd.Close()
            DBConnection.Close()
            DBConnection.Dispose()
        End Try

        Dim RootDir As String

        Dim FolderList As New ArrayList
        FolderList.Add(QuellOrdner & "RenleLor_DB.dscdb")

        ' For each disk ID, each of the four extensions is listed only when that file exists in
        ' QuellOrdner. An ID with none of them adds nothing.
        For i = 0 To StromOnlineModeList.Count - 1
            If File.Exists(QuellOrdner + StromOnlineModeList(i) + ".dscdb") Then FolderList.Add(GlobalSettings.Ordner_Datenbank + StromOnlineModeList(i) + ".dscdb")
            If File.Exists(QuellOrdner + StromOnlineModeList(i) + ".DSC3extended1") Then FolderList.Add(GlobalSettings.Ordner_Datenbank + StromOnlineModeList(i) + ".DSC3extended1")
            If File.Exists(QuellOrdner + StromOnlineModeList(i) + ".DSC3extended2") Then FolderList.Add(GlobalSettings.Ordner_Datenbank + StromOnlineModeList(i) + ".DSC3extended2")
            If File.Exists(QuellOrdner + StromOnlineModeList(i) + ".DSC3extended3") Then FolderList.Add(GlobalSettings.Ordner_Datenbank + StromOnlineModeList(i) + ".DSC3extended3")
        Next

        ' Errors are ignored, for example when the folder is missing or locked. Deleting
        ' ZielOrdner removes anything already in it before it is recreated empty.
        Try
            Directory.Delete(CacheOrdner, True)
        Catch ex As Exception : End Try

        Try
            Directory.Delete(ZielOrdner, True)
        Catch ex As Exception : End Try

        GBFF.MakeDir(ZielOrdner)
        ' Ensures the temp path ends in a backslash so file names can be appended directly, e.g.
        ' "C:\Tmp" becomes "C:\Tmp\".
        RootDir = Folders.TempFolder
        If Strings.Right(RootDir, 1) <> "\" Then RootDir = RootDir & "\"
        GBFF.MakeDir(RootDir)

        ' Removes a copy left by an earlier run, since File.Copy without overwrite fails when the
        ' target exists.
        Try
            System.IO.File.Delete(RootDir & "RenleLor_DB.dscdb")
        Catch ex As Exception : End Try
        Try
            System.IO.File.Copy(QuellOrdner & "RenleLor_DB.dscdb", RootDir & "RenleLor_DB.dscdb")
        Catch ex As Exception : DBverschiebenFehler = True : End Try
        ' Stored as "tempcopy|targetpath" in one string, and written only when the copy succeeded.
        If DBverschiebenFehler = False Then GBReg.WriteString(GB_Helper.HKey.HKCU, RegCu, "MoveDB", RootDir & "RenleLor_DB.dscdb" & "|" & ZielOrdner & "RenleLor_DB.dscdb")

        ' Starts at 1 because index 0, the main database, was handled by the copy above.
        For x = 1 To FolderList.Count - 1
            DBmoveProgress = x / FolderList.Count * 100
            Try
                ' A failed move leaves that file in the source folder and keeps that folder. The
                ' path is rewritten by replacing QuellOrdner with ZielOrdner, so only entries
                ' whose text contains QuellOrdner end up in the new folder.
                File.Move(FolderList(x), Replace(FolderList(x), QuellOrdner, ZielOrdner))
            Catch ex As Exception : DBverschiebenFehler = True : End Try
        Next
        DBmoveProgress = 100
        DBverschiebenBeendet = True
    End Sub

    ''' <summary>
    ''' Polls the flag set by MoveDB. Until it is set, the tick only advances the progress bar;
    ''' after it, the timer disables itself first so the finishing steps run once.
    ''' </summary>
    Private Sub tmr_WartenAufDBVerschiebenBeendet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_WartenAufDBVerschiebenBeendet.Tick
        If DBverschiebenBeendet = True Then
            tmr_WartenAufDBVerschiebenBeendet.Enabled = False

            Try
                Directory.Delete(CacheOrdner, True)
            Catch ex As Exception : End Try

            ' As with the cache folder, delete errors are ignored here.
            Try
                Directory.Delete(SessionTemp, True)
            Catch ex As Exception : End Try
            ' Lists the folders to remove, separated by '|'. The old database folder, QuellOrdner,
            ' is included only when every file was copied or moved. The deletes just above ignore
            ' errors, so anything still locked can be handled from this list.
            If DBverschiebenFehler = False Then GBReg.WriteString(GB_Helper.HKey.HKCU, RegCu, "RemoveFolder", SessionTemp & "|" & CacheOrdner & "|" & QuellOrdner) Else GBReg.WriteString(GB_Helper.HKey.HKCU, RegCu, "RemoveFolder", SessionTemp & "|" & CacheOrdner)

            ' Switches the default connection to the Access database file inside the new folder,
            ' then saves, so the restart opens the moved database.
            GlobalSettings.Ordner_Datenbank = ZielOrdner
            AppConnDefault.ConnServer = ""
            AppConnDefault.ConnServerTyp = ConSrv.Access
            AppConnDefault.DBFilename = GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb"
            AppConnDefault.Password = "<database-password>"

            WP.Save_Global_Settings("")

            ' RestartNormal is set before closing, which is the same path btn_AndereDB uses after
            ' a folder change.
            RestartNormal = True
            Me.Close()
        Else
            ' The bar only ever moves forward; a lower progress value leaves it unchanged.
            If DBmoveProgress > ProgressBar1.Value Then ProgressBar1.Value = DBmoveProgress
        End If
    End Sub

    ''' <summary>
    ''' Value changes made before LoadComplete is True do not enable btn_Uebernehmen, so filling the
    ''' controls while loading does not mark the form as changed. The other change handlers below
    ''' follow the same rule.
    ''' </summary>
    Private Sub Num_Archivieren_maxMB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_maxMB.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks for confirmation first; any answer but Yes leaves everything unchanged. Then it sets
    ''' DelCurrentUserSettings and deletes the session copy of CurrentUserSettings.xml, ignoring
    ''' errors. Global settings are reset and saved only when the user has Windows administrator
    ''' rights. The form closes either way.
    ''' </summary>
    Private Sub btn_ResetUserSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ResetUserSetting.Click
        If GBFunc.GBmsg(GB_Helper.LangTxt(1353), GB_Helper.LangTxt(1354), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) <> MsgBoxResult.Yes Then Exit Sub
        DelCurrentUserSettings = True

        Try
            System.IO.File.Delete(GB_Helper.SessionTemp & "CurrentUserSettings.xml")
        Catch ex As Exception
        End Try

        If GBFunc.WindowsAdministratorRights = True Then
            GlobalSettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
            GlobalSettings.DisableAutoupdateSearch = False
            GlobalSettings.DisableMultiCoreSupport = False
            WP.Save_Global_Settings("")
        End If

        Me.Close()
    End Sub


    ''' <summary>
    ''' Keeps btn_ResetSysIcons disabled for as long as SysIconsPreloadLaeuft is True.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        btn_ResetSysIcons.Enabled = Not SysIconsPreloadLaeuft
    End Sub

    ''' <summary>
    ''' Timer1 is stopped first so its tick cannot re-enable the button during the reset. DoEvents
    ''' lets the disabled button and wait cursor paint before the blocking delete. The "Ext\" cache
    ''' subfolder is removed, the image list keys are renewed, and JetztSysIconsPreload is set.
    ''' Restarting Timer1 makes the button follow SysIconsPreloadLaeuft again.
    ''' </summary>
    Private Sub btn_ResetSysIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ResetSysIcons.Click
        Timer1.Enabled = False
        btn_ResetSysIcons.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Windows.Forms.Application.DoEvents()

        Try
            Directory.Delete(CacheOrdner & "Ext\", True)
        Catch ex As Exception
        End Try
        WP.RenewImageListKeys()
        JetztSysIconsPreload = True

        Timer1.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Shows the optimization dialog modally. Exceptions from showing or disposing it are
    ''' swallowed, so this handler does not throw.
    ''' </summary>
    Private Sub btn_DB_Optimierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DB_Optimierung.Click
        Dim myform As Form = New frm_DBOptimieren

        Try
            myform.ShowDialog(Me)
        Catch ex As Exception
        End Try

        Try
            myform.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the search autocomplete list with an empty collection, disables this button, and
    ''' marks the form as changed.
    ''' </summary>
    Private Sub btn_ClearAutoCompletes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearAutoCompletes.Click
        btn_ClearAutoCompletes.Enabled = False
        CUsettings.Suchen.AutoComplete = New AutoCompleteStringCollection
        btn_Uebernehmen.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every move of the form, passing it to WP.FormEnsureVisible.
    ''' </summary>
    Private Sub frm_Einstellungen_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub chk_WarnungGefDateitypen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_WarnungGefDateitypen.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub


    ''' <summary>
    ''' Opens the help topic for the selected tab. Tab_Archivieren2 maps to the
    ''' Einstellung_Archivieren topic, and any tab name not listed opens nothing.
    ''' </summary>
    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        Select Case TabControl1.SelectedTab.Name
            Case "Tab_Allgemein" : WP.HilfeOeffnen("Einstellung_Allgemein")
            Case "Tab_Darstellung" : WP.HilfeOeffnen("Einstellung_Darstellung")
            Case "Tab_Archivieren2" : WP.HilfeOeffnen("Einstellung_Archivieren")
            Case "Tab_Datenbank" : WP.HilfeOeffnen("Einstellung_Datenbank")
            Case "Tab_Erweitert" : WP.HilfeOeffnen("Einstellung_Erweitert")
        End Select
    End Sub


    Private Sub chk_Suchopt_ShowFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Suchopt_ShowFile.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub chk_Suchopt_OpenFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Suchopt_OpenFile.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_DisableTooltipps_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DisableTooltipps.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub


    ''' <summary>
    ''' Switches to a database in another folder. The user must confirm with Ok, then pick a file
    ''' whose name matches RenleLor_DB.dscdb. Both folder paths get a trailing backslash and are
    ''' compared trimmed and in lower case, e.g. "C:\Data" and "c:\data\" count as the same folder,
    ''' and then nothing happens. A different folder that can be written to is saved as the new
    ''' database folder, and the form closes for a restart. An unwritable folder shows an error and
    ''' keeps the current setting.
    ''' </summary>
    Private Sub btn_AndereDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AndereDB.Click
        If GBFunc.GBmsg(GB_Helper.LangTxt(1355) & " <b>" & GlobalSettings.Ordner_Datenbank & "</b> " & GB_Helper.LangTxt(1356), GB_Helper.LangTxt(1352), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkCancel, 2, False, False, "", False, "", 30, False) <> MsgBoxResult.Ok Then Exit Sub

        With OpenFileDialog1
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = "dscdb"
            .FileName = ""
            ' The filter accepts only files named exactly RenleLor_DB.dscdb.
            .Filter = GB_Helper.LangTxt(1357) & "|RenleLor_DB.dscdb"
            .InitialDirectory = GlobalSettings.Ordner_Datenbank
            .Multiselect = False
            .Title = GB_Helper.LangTxt(1358)

            If .ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' This changes the stored setting itself, even when the chosen folder turns out to be
            ' the same.
            If Strings.Right(GlobalSettings.Ordner_Datenbank, 1) <> "\" Then GlobalSettings.Ordner_Datenbank = GlobalSettings.Ordner_Datenbank & "\"
            Dim tmp_DBDatei As String = .FileName
            Dim tmp_OrdnerListe As String = GBFF.FolderNameFromFilename(tmp_DBDatei)
            If Strings.Right(tmp_OrdnerListe, 1) <> "\" Then tmp_OrdnerListe = tmp_OrdnerListe & "\"

            If Trim(LCase(tmp_OrdnerListe)) <> Trim(LCase(GlobalSettings.Ordner_Datenbank)) Then
                If System.IO.File.Exists(tmp_DBDatei) = True Then
                    If GBFF.FolderWriteable(tmp_OrdnerListe) = True Then
                        GlobalSettings.Ordner_Datenbank = tmp_OrdnerListe
                        WP.Save_Global_Settings("")
                        RestartNormal = True
                        Me.Close()
                    Else
                        GBFunc.GBmsg(GB_Helper.LangTxt(1359), GB_Helper.LangTxt(1360), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                    End If
                End If
            End If
        End With
    End Sub


    ''' <summary>
    ''' After the license dialog closes, a True RestartNormal makes this run the OK button handler
    ''' with no sender or event args.
    ''' </summary>
    Private Sub btn_LizAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LizAendern.Click
        Dim myform As Form = New frmLizenzAendern

        myform.ShowDialog(Me)
        Try
            myform.Dispose()
        Catch ex As Exception
        End Try

        If RestartNormal = True Then btn_OK_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' The seven panels act as an accordion: expanding one collapses the other six. The early exit
    ''' on collapse matters, because each collapse fires that panel's own handler, and the handler
    ''' must then return at once instead of collapsing the others in turn.
    ''' </summary>
    Private Sub ExpandablePanel_Allgemein_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_Allgemein.ExpandedChanged
        If ExpandablePanel_Allgemein.Expanded = False Then Exit Sub

        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the Word/Excel panel.
    ''' </summary>
    Private Sub ExpandablePanel_WordExcel_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_WordExcel.ExpandedChanged
        If ExpandablePanel_WordExcel.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the text files panel.
    ''' </summary>
    Private Sub ExpandablePanel_TextDateien_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_TextDateien.ExpandedChanged
        If ExpandablePanel_TextDateien.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the PDF panel.
    ''' </summary>
    Private Sub ExpandablePanel_PDF_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_PDF.ExpandedChanged
        If ExpandablePanel_PDF.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the images panel.
    ''' </summary>
    Private Sub ExpandablePanel_Bilder_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_Bilder.ExpandedChanged
        If ExpandablePanel_Bilder.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the ID3 panel.
    ''' </summary>
    Private Sub ExpandablePanel_ID3_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_ID3.ExpandedChanged
        If ExpandablePanel_ID3.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False
    End Sub

    ''' <summary>
    ''' Same accordion rule, for the audio CD panel.
    ''' </summary>
    Private Sub ExpandablePanel_AudioCD_ExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel_AudioCD.ExpandedChanged
        If ExpandablePanel_AudioCD.Expanded = False Then Exit Sub

        ExpandablePanel_Allgemein.Expanded = False
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
    End Sub


    Private Sub Num_Archivieren_minBild_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minBild.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_minExcel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minExcel.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_minID3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minID3.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_minPDF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minPDF.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_minTXT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minTXT.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub Num_Archivieren_minWord_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Archivieren_minWord.ValueChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_ReadEXEIco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ReadEXEIco.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub
    Private Sub chk_ReadICOIco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ReadICOIco.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Arch_MutiThread_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Arch_MutiThread.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    Private Sub chk_Disable_ZippPwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Disable_ZippPwd.CheckedChanged
        If LoadComplete = True Then btn_Uebernehmen.Enabled = True
    End Sub

    ''' <summary>
    ''' Suppresses every tooltip while CUsettings.ToolTipps.DisabledAll is True.
    ''' </summary>
    Private Sub SuperTooltip1_BeforeTooltipDisplay(ByVal sender As Object, ByVal e As SuperTooltipEventArgs) Handles SuperTooltip1.BeforeTooltipDisplay
        e.Cancel = CUsettings.ToolTipps.DisabledAll
    End Sub

    ''' <summary>
    ''' Sets every visible caption from GB_Helper.LangTxt by text number. Each navigation button
    ''' shares its number with its page's header label, e.g. btn_Allgemein and LabelX1. The "min"
    ''' labels of several archive panels also reuse the same texts.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = GB_Helper.LangTxt(1253)
        LabelX3.Text = GB_Helper.LangTxt(1254)
        btn_Allgemein.Text = GB_Helper.LangTxt(1255)
        LabelX1.Text = GB_Helper.LangTxt(1255)
        btn_Darstellung.Text = GB_Helper.LangTxt(1256)
        LabelX2.Text = GB_Helper.LangTxt(1256)
        btn_Archivieren.Text = GB_Helper.LangTxt(1257)
        LabelX32.Text = GB_Helper.LangTxt(1257)
        btn_Datenbank.Text = GB_Helper.LangTxt(1258)
        LabelX4.Text = GB_Helper.LangTxt(1258)
        btn_Erweitert.Text = GB_Helper.LangTxt(1259)
        LabelX5.Text = GB_Helper.LangTxt(1259)
        btn_Hilfe.Text = GB_Helper.LangTxt(1260)
        LabelX27.Text = GB_Helper.LangTxt(1261)
        chk_Suchopt_ShowFile.Text = GB_Helper.LangTxt(1262)
        chk_Suchopt_OpenFile.Text = GB_Helper.LangTxt(1263)
        chk_WarnungGefDateitypen.Text = GB_Helper.LangTxt(1264)
        chk_DisableTooltipps.Text = GB_Helper.LangTxt(1265)
        btn_ClearAutoCompletes.Text = GB_Helper.LangTxt(1266)
        btn_LizAendern.Text = GB_Helper.LangTxt(1267)
        chk_PreviewDoppelklick.Text = GB_Helper.LangTxt(1268)
        LabelX16.Text = GB_Helper.LangTxt(1269)
        LabelX12.Text = GB_Helper.LangTxt(1270)
        LabelX13.Text = GB_Helper.LangTxt(1271)
        LabelX14.Text = GB_Helper.LangTxt(1272)
        LabelX15.Text = GB_Helper.LangTxt(1273)
        LabelX23.Text = GB_Helper.LangTxt(1274)
        btn_DBVerschieben.Text = GB_Helper.LangTxt(1275)
        btn_AndereDB.Text = GB_Helper.LangTxt(1276)
        btn_DB_Optimierung.Text = GB_Helper.LangTxt(1277)
        LabelX24.Text = GB_Helper.LangTxt(1278)
        lbl_MainInfo.Text = GB_Helper.LangTxt(1279)
        LabelX21.Text = GB_Helper.LangTxt(1280)
        LabelX17.Text = GB_Helper.LangTxt(1280)
        chk_UpdateService.Text = GB_Helper.LangTxt(1281)
        LabelX19.Text = GB_Helper.LangTxt(1282)
        LabelX20.Text = GB_Helper.LangTxt(1283)
        btn_ResetSysIcons.Text = GB_Helper.LangTxt(1284)
        btn_ResetUserSetting.Text = GB_Helper.LangTxt(1285)
        ExpandablePanel_Allgemein.TitleText = GB_Helper.LangTxt(1286)
        chk_Zip_Ordner.Text = GB_Helper.LangTxt(1287)
        chk_RAR_Ordner.Text = GB_Helper.LangTxt(1288)
        chk_CAB_Ordner.Text = GB_Helper.LangTxt(1289)
        chk_Disable_ZippPwd.Text = GB_Helper.LangTxt(1290)
        chk_ReadEXEIco.Text = GB_Helper.LangTxt(1291)
        chk_ReadICOIco.Text = GB_Helper.LangTxt(1292)
        chk_Arch_MutiThread.Text = GB_Helper.LangTxt(1293)
        LabelX26.Text = GB_Helper.LangTxt(1294)
        LabelX10.Text = GB_Helper.LangTxt(1295)
        ExpandablePanel_WordExcel.TitleText = GB_Helper.LangTxt(1296)
        chk_Archivieren_DOC.Text = GB_Helper.LangTxt(1297)
        LabelX7.Text = GB_Helper.LangTxt(1298)
        LabelX33.Text = GB_Helper.LangTxt(1299)
        chk_Archivieren_XLS.Text = GB_Helper.LangTxt(1300)
        LabelX8.Text = GB_Helper.LangTxt(1301)
        LabelX35.Text = GB_Helper.LangTxt(1299)
        ExpandablePanel_TextDateien.TitleText = GB_Helper.LangTxt(1302)
        chk_Archivieren_TXT.Text = GB_Helper.LangTxt(1303)
        LabelX6.Text = GB_Helper.LangTxt(1298)
        LabelX37.Text = GB_Helper.LangTxt(1299)
        ExpandablePanel_PDF.TitleText = GB_Helper.LangTxt(1304)
        chk_Archivieren_PDF.Text = GB_Helper.LangTxt(1305)
        LabelX11.Text = GB_Helper.LangTxt(1298)
        LabelX39.Text = GB_Helper.LangTxt(1299)
        ExpandablePanel_Bilder.TitleText = GB_Helper.LangTxt(1306)
        chk_Archivieren_PIC.Text = GB_Helper.LangTxt(1307)
        LabelX28.Text = GB_Helper.LangTxt(1299)
        ExpandablePanel_ID3.TitleText = GB_Helper.LangTxt(1308)
        chk_Archivieren_ID3Tag.Text = GB_Helper.LangTxt(1309)
        LabelX30.Text = GB_Helper.LangTxt(1310)
        ExpandablePanel_AudioCD.TitleText = GB_Helper.LangTxt(1311)
        chk_AudioCD_Freedb.Text = GB_Helper.LangTxt(1312)
        chk_AudioCD_CDText.Text = GB_Helper.LangTxt(1313)
        btn_OK.Text = GB_Helper.LangTxt(1)
        btn_Uebernehmen.Text = GB_Helper.LangTxt(1314)
        btn_Abbrechen.Text = GB_Helper.LangTxt(1315)
    End Sub

End Class
