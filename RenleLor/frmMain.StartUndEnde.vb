Imports DevComponents.DotNetBar
Imports Microsoft.Win32

Partial Public Class frmMain

    ''' <summary>
    ''' Starts the background workers that StopTheThreads ends through CancelAllThreads. Each waits for
    ''' its Jetzt... flag: DB info, category counts, the 16 pixel file icons and the system icon preload.
    ''' At the start each of them runs once; the icon cache folder they and the lists write to is made first.
    ''' </summary>
    Private Sub StartTheThreads()
        CancelAllThreads = False
        GBFF.MakeDir(CacheOrdner & "Ext\")
        JetztDBInfoErstellen = True
        WP.RenewImageListKeys()
        JetztSysIconsPreload = True
        Jetzt_16erIconsExtrahieren = True
        For Each Arbeit As Threading.ThreadStart In New Threading.ThreadStart() {AddressOf warten_AufDBInfo, AddressOf Warten_AufZaehlen, AddressOf WP.WartenAuf16erIconsExtrakt, AddressOf WP.WartenAufSysIconsPreload}
            Dim T As New Threading.Thread(Arbeit)
            T.IsBackground = True
            T.Start()
        Next
    End Sub

    ''' <summary>
    ''' Applies the user's Office colour scheme (CUsettings.ColorSchema) to the whole window.
    ''' </summary>
    Public Sub SetVisStyle()
        StyleManager1.ManagerStyle = CType([Enum].Parse(GetType(eStyle), "Office2007" & CUsettings.ColorSchema.ToString), eStyle)
    End Sub

    ''' <summary>
    ''' Gives each ribbon button a super tooltip with its caption, its image and its shortcut, as the
    ''' other windows do for their buttons.
    ''' </summary>
    Private Sub CreateSupertooltipps()
        For Each Seite As Control In RibbonControlMain.Controls
            For Each Leiste As Control In Seite.Controls
                If TypeOf Leiste Is RibbonBar Then
                    For Each Knopf As BaseItem In CType(Leiste, RibbonBar).Items
                        Dim Info As New SuperTooltipInfo
                        Dim Bild As Image = Nothing
                        If TypeOf Knopf Is ButtonItem Then Bild = CType(Knopf, ButtonItem).Image
                        With Info
                            .BodyText = Knopf.Text
                            .BodyImage = If(Bild IsNot Nothing AndAlso Bild.Width < 50, Bild, My.Resources.Info_24)
                            .Color = CUsettings.ToolTipps.Color
                            .FooterText = If(TypeOf Knopf Is ButtonItem AndAlso CType(Knopf, ButtonItem).AlternateShortCutText <> "", "[" & WP.LocalizeShortcutText(CType(Knopf, ButtonItem).AlternateShortCutText) & "]", "")
                            .HeaderVisible = False
                        End With
                        SuperTooltip1.SetSuperTooltip(Knopf, Info)
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each file filter shows the extensions it lets through as its tooltip.
    ''' </summary>
    Private Sub CreateToolTipps_Auf_Filter()
        Lvw_DateiFilter.ShowItemToolTips = True
        For Each Eintrag As ListViewItem In Lvw_DateiFilter.Items
            Eintrag.ToolTipText = "*." & Replace(CStr(Eintrag.Tag), "|", ", *.")
        Next
    End Sub

    Private Sub SuperTooltip1_BeforeTooltipDisplay(ByVal sender As Object, ByVal e As SuperTooltipEventArgs) Handles SuperTooltip1.BeforeTooltipDisplay
        ' One setting turns off all super tooltips in this window.
        e.Cancel = CUsettings.ToolTipps.DisabledAll
    End Sub

    ''' <summary>
    ''' The automatic update search runs once, 20 seconds after the start, unless it is turned off.
    ''' </summary>
    Private Sub tmr_UpdateService_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr_UpdateService.Tick
        tmr_UpdateService.Enabled = False
        If Not GlobalSettings.DisableAutoupdateSearch Then GB_Helper.GBInet.LiveUpdate(False)
    End Sub

    ''' <summary>
    ''' Ends the workers and timers, lets go of the system events that Form1_Load joined, and keeps the
    ''' window's place, size and ribbon state for the next start. Restarts are left to the start-up.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        isShuttingDown = True
        StopTheThreads()
        For Each Uhr As Timer In {tmr_Load, tmr_ThreadUeberwachung, tmr_RAMwatch, tmr_UpdateService, tmr_DRVLoad, tmr_CancelAndLoadTreeNode, tmr_ShowExtractCache}
            Uhr.Enabled = False
        Next

        RemoveHandler SystemEvents.DisplaySettingsChanged, AddressOf DisplaySettingsChanged
        RemoveHandler SystemEvents.DisplaySettingsChanging, AddressOf DisplaySettingsChanging
        RemoveHandler SystemEvents.EventsThreadShutdown, AddressOf EventsThreadShutdown
        RemoveHandler SystemEvents.InstalledFontsChanged, AddressOf InstalledFontsChanged
        RemoveHandler SystemEvents.PaletteChanged, AddressOf PaletteChanged
        RemoveHandler SystemEvents.PowerModeChanged, AddressOf PowerModeChanged
        RemoveHandler SystemEvents.SessionEnded, AddressOf SessionEnded
        RemoveHandler SystemEvents.SessionEnding, AddressOf SessionEnding
        RemoveHandler SystemEvents.SessionSwitch, AddressOf SessionSwitch
        RemoveHandler SystemEvents.TimeChanged, AddressOf TimeChanged
        RemoveHandler SystemEvents.TimerElapsed, AddressOf TimerElapsed
        RemoveHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged
        RemoveHandler SystemEvents.UserPreferenceChanging, AddressOf UserPreferenceChanging

        CUsettings.FMain.FrmMax = (WindowState = FormWindowState.Maximized)
        If WindowState = FormWindowState.Normal Then CUsettings.FMain.Bounds = Bounds
        CUsettings.FMain.RibbonCollapsed = Not RibbonControlMain.Expanded
        WP.Save_CU_Settings("")
    End Sub

End Class
