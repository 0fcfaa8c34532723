' Initializes the main window in two stages. The Load handler restores layout, language, window
' geometry, and grid and tree styles from the user settings. It also collects and optionally mails
' leftover crash logs, subscribes to system events, applies edition limits and finally arms
' tmr_Load. The timer handler waits until MainBlended is set, then runs once: it loads categories,
' fills defaults for size thresholds and search options, starts the worker threads, and closes the
' connections opened during Load before setting LoadComplete. The archive button opens a separate,
' uniquely named archive window after a version check.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Web.Services.Protocols
Imports System.Xml.XPath
Imports VB = Microsoft.VisualBasic
Imports DevComponents.DotNetBar
Imports C1.Win.C1FlexGrid
Imports DevComponents.DotNetBar.Rendering
Imports GB_Functions.SevenZipExtractor
Imports DevComponents.Editors
Imports GB_Functions
Imports GB_Helper.ImagMgr
Imports GB_Functions.GBZip
Imports System.Drawing.Imaging
Imports System.Xml.Serialization
Imports DevComponents.DotNetBar.SuperGrid
Imports GB_Functions.GBfileftp
Imports DevComponents.Tree
Imports GB_Functions.GBPDFreader
Imports GB_Functions.IniFileFunc
Imports Leadtools
Imports C1.Win


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Does everything that can be done before the form appears. Work that depends on MainBlended
    ''' is deferred to tmr_Load_Tick, which is enabled on the last line here.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AGenie = New AudioGenie2
        AGenie.DisablePopupKey("YOUR_AUDIOGENIE_KEY")
        Dim res As String = ""
        res = AGenie.AUDIOAnalyzeFile("")
        res = AGenie.AUDIOAlbum.ToString

        ' With this set to True, WinForms throws when a control is touched from a non-UI thread,
        ' so the threads started later must marshal their UI updates back to the form.
        Control.CheckForIllegalCrossThreadCalls = True
        ' The refresh ribbon bar is hidden when the network license setting equals 1, and the
        ' container is hidden when the user has Windows administrator rights.
        RibbonBar_Refresh.Visible = Not GB_Helper.ProductSetting.NetworkLizenz = 1
        ItemContainer3.Visible = Not GB_Helper.GBFunc.WindowsAdministratorRights

        ' Only "en" changes the flag images and checks the English buttons; any other language
        ' keeps the designer defaults.
        If CUsettings.Language = "en" Then
            btn_Sprache.Image = My.Resources.flag_uk
            btn_Sprache2.Image = My.Resources.flag_uk
            btn_Sprache_Englisch.Checked = True
            btn_Sprache_Englisch2.Checked = True
        End If

        ' The font is adjusted only when the height falls outside 14 to 16; for example, 18
        ' triggers it and 15 does not.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        End If

        'mconn und oConn setzen
        WP.Setze_mConn()
        ' The folder lies under the common application data folder, named from the product name
        ' via ErstellDateiname with 30 and False, and ends with a backslash so file names can be
        ' appended directly.
        DebugFolder = GB_Helper.Folders.Local_Machine.CommonAppData & "DordaVia\" & GB_Helper.GBFF.ErstellDateiname(GB_Helper.Product.Name, 30, False) & "\"

        'Gibt es Crash-Dateien?
        If DebugInfo = True Then
            ' Every *_Info.log directly in the debug folder is appended to one text and then
            ' deleted, so each crash report is collected only once.
            Dim dateien As String()
            dateien = System.IO.Directory.GetFiles(DebugFolder, "*_Info.log", SearchOption.TopDirectoryOnly)
            If dateien IsNot Nothing Then
                If dateien.Length > 0 Then
                    Dim CrashTxt As String = ""
                    For i As Integer = 0 To UBound(dateien)
                        ' Read and delete errors are swallowed per file, so one locked log does
                        ' not stop the loop; a file that could not be read is still deleted.
                        Try
                            CrashTxt = CrashTxt & File.ReadAllText(dateien(i))
                        Catch ex As Exception

                        End Try
                        Try
                            File.Delete(dateien(i))
                        Catch ex As Exception

                        End Try
                    Next i
                    Try
                        ' The combined text is saved as Crash.log in the session temp folder; if
                        ' that write fails, the mail below still works because the text is kept in
                        ' CrashTxt.
                        File.WriteAllText(GB_Helper.SessionTemp & "Crash.log", CrashTxt)
                    Catch ex As Exception

                    End Try
                    ' The mail is sent only when the user answers OK, and send errors are ignored;
                    ' by then the source logs are already deleted.
                    If GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(800), "Crash-Log", MsgboxImage.Information, GBMSGButton.OkCancel, 1, False, False, "", False, "", 20, False) = MsgBoxResult.Ok Then
                        Try
                            GB_Helper.GBInet.SendMail("kundenservice@vendor.example", "info@vendor.example", "kundenservice@vendor.example", GB_Helper.WC(17), "EvlaTro v3 - Crash.log", CrashTxt, "", "", False, "", "vendor.example", 25, "EvlaTro v3 Crash", 15, False)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        End If

        'Panel Schieben
        Panel_DateienOrdner.Left = 4 * Screen.PrimaryScreen.WorkingArea.Width
        Panel_Vorschau.Left = 4 * Screen.PrimaryScreen.WorkingArea.Width

        'allg Einstellung
        Panel_DateienOrdner.Dock = DockStyle.Top
        ' Docking follows z-order, so bringing the splitter and then the preview to the front
        ' makes the file panel dock at the top first, the splitter below it, and the preview fill
        ' the rest.
        ExpandableSplitter_DateienVorschau.Dock = DockStyle.Top
        ExpandableSplitter_DateienVorschau.BringToFront()
        Panel_Vorschau.Dock = DockStyle.Fill
        Panel_Vorschau.BringToFront()
        NavBtn_Kategorien.Checked = True
        Lvw_DateiFilter.Dock = DockStyle.Fill
        Panel_FilterBearbeiten.Dock = DockStyle.Fill
        Panel_FilterBearbeiten.Visible = False
        StatusLabel1.Text = "..."

        LabelX18.Text = ""

        Panel_ArchivInfo.Location = New System.Drawing.Point(16, 16)
        Panel_Mehrfachmarkierung.Location = New System.Drawing.Point(16, 16)

        lbl_VersionsInfo.Text = " Version " & GB_Helper.Product.Version & "  "
        SetVisStyle()
        SetMainLangTexte()
        Lade_gecachte_Icons()

        ' The extensions are stored in lowercase without a leading dot.
        Arr_Extensionen_Gefaehrlich = New ArrayList
        With Arr_Extensionen_Gefaehrlich
            .Add("exe")
            .Add("com")
            .Add("bat")
            .Add("reg")
            .Add("cmd")
            .Add("scr")
            .Add("pif")
        End With

        'Autovervollständigen Suchen-Text
        txt_Benutzersuche.AutoCompleteCustomSource = CUsettings.Suchen.AutoComplete

        'Spalten Umbruch
        btn_RowWordWrap.Checked = CUsettings.SpaltenSet.RowWordWrap
        btn_RowWordWrap2.Checked = CUsettings.SpaltenSet.RowWordWrap

        ' Default archive options: lowest compression level, the Deflated64 method and WinZip AES
        ' encryption.
        DSC3Extended_CompressionLevel = Xceed.Compression.CompressionLevel.Lowest
        DSC3Extended_CompressionMethod = Xceed.Compression.CompressionMethod.Deflated64
        DSC3Extended_EncryptionMethod = Xceed.Zip.EncryptionMethod.WinZipAes

        lbl_DBInfo.Text = ""

        ' Each system event is subscribed in its own Try, so a failure on one subscription does
        ' not skip the rest.
        Try
            AddHandler SystemEvents.DisplaySettingsChanged, AddressOf DisplaySettingsChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.DisplaySettingsChanging, AddressOf DisplaySettingsChanging
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.EventsThreadShutdown, AddressOf EventsThreadShutdown
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.InstalledFontsChanged, AddressOf InstalledFontsChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.PaletteChanged, AddressOf PaletteChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.PowerModeChanged, AddressOf PowerModeChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.SessionEnded, AddressOf SessionEnded
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.SessionEnding, AddressOf SessionEnding
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.SessionSwitch, AddressOf SessionSwitch
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.TimeChanged, AddressOf TimeChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.TimerElapsed, AddressOf TimerElapsed
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged
        Catch ex As Exception
        End Try
        Try
            AddHandler SystemEvents.UserPreferenceChanging, AddressOf UserPreferenceChanging
        Catch ex As Exception
        End Try

        ' Both grids fill the same area; only the file list is visible at start.
        Grid_Dateiliste.Dock = DockStyle.Fill
        Grid_AudioTracks.Dock = DockStyle.Fill
        Grid_Dateiliste.Visible = True
        Grid_AudioTracks.Visible = False

        'Dock
        Table_AudioInfo.Dock = DockStyle.Fill
        ' The two info tables follow the same pattern: drive info shown, audio info hidden.
        Table_DRInfo.Dock = DockStyle.Fill
        Table_AudioInfo.Visible = False
        Table_DRInfo.Visible = True

        ' The saved state is reset to Normal and raised to Maximized only when FrmMax is set, so a
        ' window saved as minimized reopens normal.
        Me.Bounds = CUsettings.FMain.Bounds
        CUsettings.FMain.WindowState = FormWindowState.Normal
        If CUsettings.FMain.FrmMax = True Then CUsettings.FMain.WindowState = FormWindowState.Maximized
        Me.WindowState = CUsettings.FMain.WindowState

        ' Tree node styles take their text color by name from the settings, one for each of four
        ' file attributes.
        NodeStyle_Compressed = New DevComponents.DotNetBar.ElementStyle
        NodeStyle_Compressed.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Compressed)
        NodeStyle_Hidden = New DevComponents.DotNetBar.ElementStyle
        NodeStyle_Hidden.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Hidden)
        NodeStyle_System = New DevComponents.DotNetBar.ElementStyle
        NodeStyle_System.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_System)
        NodeStyle_Encrypted = New DevComponents.DotNetBar.ElementStyle
        NodeStyle_Encrypted.TextColor = Color.FromName(CUsettings.FMain.AttrFarbe_Encrypted)

        'Grid Styles
        GridCS_Normal = Grid_Dateiliste.Styles.Add("Normal")
        ' Normal and Alternate copy the grid's built-in colors and change only font and word wrap.
        ' The four attribute styles set only the fore color from the settings.
        With GridCS_Normal
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .BackColor = Grid_Dateiliste.Styles.Normal.BackColor
            .ForeColor = Grid_Dateiliste.Styles.Normal.ForeColor
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With
        GridCS_Alternate = Grid_Dateiliste.Styles.Add("Alternate")
        With GridCS_Alternate
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .BackColor = Grid_Dateiliste.Styles.Alternate.BackColor
            .ForeColor = Grid_Dateiliste.Styles.Alternate.ForeColor
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With
        GridCS_Compressed = Grid_Dateiliste.Styles.Add("Compressed")
        With GridCS_Compressed
            .ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Compressed)
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With
        GridCS_Hidden = Grid_Dateiliste.Styles.Add("Hidden")
        With GridCS_Hidden
            .ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Hidden)
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With
        GridCS_System = Grid_Dateiliste.Styles.Add("System")
        With GridCS_System
            .ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_System)
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With
        GridCS_Encrypted = Grid_Dateiliste.Styles.Add("Encrypted")
        With GridCS_Encrypted
            .ForeColor = Color.FromName(CUsettings.FMain.AttrFarbe_Encrypted)
            .WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .Font = New Font("Segoe UI", 9, FontStyle.Regular)
        End With

        Tree_Suchergebnis.Nodes.Clear()

        ' 154 is the expanded ribbon height; when the saved state is collapsed, the tab panel is
        ' hidden and the height drops to 55.
        RibbonControlMain.Height = 154
        RibbonControlMain.SelectedRibbonTabItem = RibbonTabItem1
        RibbonControlMain.Expanded = Not CUsettings.FMain.RibbonCollapsed
        RibbonControlMain.SelectedRibbonTabItem.Panel.Visible = RibbonControlMain.Expanded
        If RibbonControlMain.Expanded = False Then RibbonControlMain.Height = 55

        '############## Noch mehr aufräumen ################
        GB_Helper.GBFunc.SpeicherbedarfMinimieren()
        GB_Helper.GBFunc.SystemspeicherOptimierung()

        GB_Helper.GBInet.isInternetConnected(10000)

        GBgetIcon = New cls_getIcons
        ArrExt = New ArrayList
        '### Alte Extensions (für Spaltenüberschriften in der Dateiliste):
        ArrKlartextExt = New ArrayList

        PanelEx2.Visible = False
        LabelX6.Text = ""
        lbl_DateilisteInfo.Text = ""
        Panel_Datentraegerbezeichnung.Text = ""
        lbl_DRInfo.Text = ""

        Image_Datentraeger.Image = My.Resources.Blank_16

        ' Clearing inside BeginUpdate and EndUpdate avoids repainting for each removed row.
        Grid_Dateiliste.BeginUpdate()
        Grid_Dateiliste.Rows.Count = 0
        Grid_Dateiliste.Clear(ClearFlags.All)
        Grid_Dateiliste.EndUpdate()

        TabControl_Preview.TabsVisible = False

        TabControl_Preview.SelectedTab = TabItem_Nix

        TextBox_Preview.Border.Class = ""

        Grid_Dateiliste.Styles.EmptyArea.BackColor = HintergrundFreie

        ' All preview tab panels get the free-area background except panel 4, which is white.
        TabControlPanel1.Style.BackColor1.Color = HintergrundFreie
        TabControlPanel2.Style.BackColor1.Color = HintergrundFreie
        TabControlPanel3.Style.BackColor1.Color = HintergrundFreie
        TabControlPanel4.Style.BackColor1.Color = Color.White
        TabControlPanel5.Style.BackColor1.Color = HintergrundFreie

        With NavigationPane1
            .Width = CUsettings.FMain.NavBarWidth
            .NavigationBarHeight = CUsettings.FMain.NavBarHeight
            ' NavBarArea 1 opens the filter view and 2 the search view; any other value, including
            ' 0, falls back to categories.
            Select Case CUsettings.FMain.NavBarArea
                Case 1
                    NavBtn_Filter.Checked = True
                    setze_FilterAnsicht()

                Case 2
                    NavBtn_Suchen.Checked = True
                    setze_SuchenAnsicht()
                Case Else
                    NavBtn_Kategorien.Checked = True
                    setze_KategorienAnsicht()
            End Select
        End With

        Panel_Datentraeger.Width = CUsettings.FMain.DatentraegerWidth
        Panel2.Height = CUsettings.FMain.DriveinfoHeight

        ' VorschauPos 1 places the preview beside the files and 2 hides it; otherwise it sits
        ' below. A saved width or height is restored only when greater than 0, so an unset value
        ' keeps the designer size.
        Select Case CUsettings.FMain.VorschauPos
            Case 1
                btn_Nebeneinander.Checked = True
                If CUsettings.FMain.DateiviewWidth > 0 Then
                    Panel_DateienOrdner.Width = CUsettings.FMain.DateiviewWidth

                End If
            Case 2
                btn_KeineVorschau.Checked = True
            Case Else
                btn_Untereinander.Checked = True
                If CUsettings.FMain.DateiviewHeight > 0 Then
                    Panel_DateienOrdner.Height = CUsettings.FMain.DateiviewHeight

                End If
        End Select

        ' This runs after the saved sizes are applied, so it works on the restored dimensions.
        VorschaugroesseBegrenzen()

        RibbonBar_Filter.Visible = False

        '############################# Lite Version ####################################
        If GB_Helper.ProductSetting.EditionTyp = GB_Helper.EdiTp.Lite Then
            ' In the Lite edition, printing is disabled and archive options are switched off.
            btn_Drucken.Enabled = False
            btn_Drucken2.Enabled = False

            ' These flags are written into the settings object, so code reading
            ' CUsettings.Archivieren afterwards sees these formats disabled and icon reading off.
            CUsettings.Archivieren.Disable_CAB = True
            CUsettings.Archivieren.Disable_RAR = True
            CUsettings.Archivieren.Disable_ZIP = True
            CUsettings.Archivieren.Disable_PDF = True
            CUsettings.Archivieren.Disable_XLS = True

            CUsettings.Archivieren.Read_EXE_Icon = False
            CUsettings.Archivieren.Read_ICO_Icon = False
        End If


        ' The rest of the start-up runs in tmr_Load_Tick once MainBlended is set.
        tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Until MainBlended becomes True, each tick returns at once; disabling the timer first
        ' ensures the remaining body runs only once.
        If MainBlended = False Then Exit Sub
        tmr_Load.Enabled = False
        ' Thread monitoring is switched on before StartTheThreads further down.
        tmr_ThreadUeberwachung.Enabled = True

        ' Both panels take the grid's empty-area color, which Load set to HintergrundFreie.
        Panel1.BackColor = Grid_Dateiliste.Styles.EmptyArea.BackColor
        Panel2.BackColor = Grid_Dateiliste.Styles.EmptyArea.BackColor

        Kategorien_Laden()

        ' For numeric settings, Nothing compares equal to 0, so any threshold left at zero gets a
        ' default; for example, a minSize_TXT of 0 becomes 1024.
        If CUsettings.Archivieren.minSize_Bild = Nothing Then CUsettings.Archivieren.minSize_Bild = 50
        If CUsettings.Archivieren.minSize_Excel = Nothing Then CUsettings.Archivieren.minSize_Excel = 5
        If CUsettings.Archivieren.minSize_ID3 = Nothing Then CUsettings.Archivieren.minSize_ID3 = 500
        If CUsettings.Archivieren.minSize_PDF = Nothing Then CUsettings.Archivieren.minSize_PDF = 50
        If CUsettings.Archivieren.minSize_TXT = Nothing Then CUsettings.Archivieren.minSize_TXT = 1024
        If CUsettings.Archivieren.minSize_Word = Nothing Then CUsettings.Archivieren.minSize_Word = 5

        ' The settings store negated flags, so each checkbox shows the opposite of its Nicht...
        ' value.
        chk_Suchen_GanzesWort.Checked = Not CUsettings.Suchen.NichtGanzesWort
        chk_Suchen_Dokumentvorschauen.Checked = Not CUsettings.Suchen.NichtDokVorschauen

        chk_Suchen_Alles.Checked = Not CUsettings.Suchen.NichtAlleSpalten
        chk_Suchen_NurSpalten.Checked = CUsettings.Suchen.NichtAlleSpalten
        Panel_SuchenSpalten.Visible = CUsettings.Suchen.NichtAlleSpalten

        ' If all ten search columns are off, all are switched back on, so a search never starts
        ' with zero columns selected.
        If CUsettings.Suchen.Spalte_Album = False And
            CUsettings.Suchen.Spalte_AufbewOrt = False And
             CUsettings.Suchen.Spalte_Bezeichnung = False And
             CUsettings.Suchen.Spalte_DateienOrdner = False And
             CUsettings.Suchen.Spalte_Interpret = False And
             CUsettings.Suchen.Spalte_Notiz = False And
             CUsettings.Suchen.Spalte_Nummer = False And
             CUsettings.Suchen.Spalte_OrdnerNotiz = False And
             CUsettings.Suchen.Spalte_Titel = False And
            CUsettings.Suchen.Spalte_ID3Tags = False Then

            CUsettings.Suchen.Spalte_Album = True
            CUsettings.Suchen.Spalte_AufbewOrt = True
            CUsettings.Suchen.Spalte_Bezeichnung = True
            CUsettings.Suchen.Spalte_DateienOrdner = True
            CUsettings.Suchen.Spalte_Interpret = True
            CUsettings.Suchen.Spalte_Notiz = True
            CUsettings.Suchen.Spalte_Nummer = True
            CUsettings.Suchen.Spalte_OrdnerNotiz = True
            CUsettings.Suchen.Spalte_Titel = True
            CUsettings.Suchen.Spalte_ID3Tags = True
        End If
        chk_Suchen_Spalte_Album.Checked = CUsettings.Suchen.Spalte_Album
        chk_Suchen_Spalte_AufbewOrt.Checked = CUsettings.Suchen.Spalte_AufbewOrt
        chk_Suchen_Spalte_Bez.Checked = CUsettings.Suchen.Spalte_Bezeichnung
        chk_Suchen_Spalte_DateienOrdner.Checked = CUsettings.Suchen.Spalte_DateienOrdner
        chk_Suchen_Spalte_Interpret.Checked = CUsettings.Suchen.Spalte_Interpret
        chk_Suchen_Spalte_Notiz.Checked = CUsettings.Suchen.Spalte_Notiz
        chk_Suchen_Spalte_Nummer.Checked = CUsettings.Suchen.Spalte_Nummer
        chk_Suchen_Spalte_Notizen.Checked = CUsettings.Suchen.Spalte_OrdnerNotiz
        chk_Suchen_Spalte_Titel.Checked = CUsettings.Suchen.Spalte_Titel
        chk_Suchen_Spalte_ID3Tag.Checked = CUsettings.Suchen.Spalte_ID3Tags

        ' When the options panel is expanded, it is 316 high if the column panel is shown and 116
        ' if not.
        If CUsettings.Suchen.SuchoptCollapsed = True Then
            ExpandablePanel_Suchoptionen.Expanded = False
        Else
            ExpandablePanel_Suchoptionen.Expanded = True
            If CUsettings.Suchen.NichtAlleSpalten = True Then
                ExpandablePanel_Suchoptionen.Height = 316
            Else
                ExpandablePanel_Suchoptionen.Height = 116
            End If
        End If


        ' The threads start after categories and search settings are in place.
        StartTheThreads()

        tmr_UpdateService.Enabled = True

        Try
            ' The connections set up by WP.Setze_mConn in Load are closed here, after category
            ' loading and thread start; close errors are ignored.
            GB_Helper.oConn.Close()
        Catch ex As Exception

        End Try

        Try
            mConn.Close()
        Catch ex As Exception

        End Try

        tmr_RAMwatch.Enabled = True

        ' LoadComplete is set only after the timer body has reached this point.
        LoadComplete = True

        WP.FormEnsureVisible(Me)

        StatusLabel1.Text = ""

        ' RestoreDone and MoveDone are cleared before their message is shown, so each message
        ' appears once per set.
        If RestoreDone = True Then
            RestoreDone = False
            GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(801), GB_Helper.LangTxt(802), MsgboxImage.Information, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        End If
        If MoveDone = True Then
            MoveDone = False
            ' The message places the database folder between two language texts.
            GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(803) & GlobalSettings.Ordner_Datenbank & GB_Helper.LangTxt(804), GB_Helper.LangTxt(805), MsgboxImage.Information, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        End If


    End Sub

    ''' <summary>
    ''' Nothing opens unless VersionOK returns True. Each window gets a GUID-based name, so several
    ''' archive windows can be open with distinct names; Show keeps them non-modal.
    ''' </summary>
    Private Sub btn_Archivieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Archivieren.Click
        If VersionOK() = False Then Exit Sub
        Dim NewWinName As String
        NewWinName = "Archivieren_" & System.Guid.NewGuid.ToString

        Dim x As New frm_Archivieren()
        x.Name = NewWinName
        x.Show()
    End Sub

End Class
