''' <summary>Programmweite Variablen von RenleLor.</summary>
Module WP_Module1

    Public WP As New WP_Class1
    Public CUsettings As WP_Class1.CUsetting
    Public GlobalSettings As WP_Class1.GlobalSetting
    Public WPUser As WP_Class1.TheUser
    Public DBSettings As WP_Class1.DBSetting
    Public Drucken As WP_Class1.PrtVorsch
    ''' <summary>Für "With GBFunc" (frmLizenzAendern); die Aufrufe gehen an die Shared-Mitglieder.</summary>
    Public GBFunc As New GB_Helper.GBFunc

    Public Enum DBz
        Query
        Idle
    End Enum
    Public DBzugriff As DBz

    ''' <summary>Nummer des DSC3extended-Archivs einer Aufgabe.</summary>
    Public Enum WPTask
        Aufbauen = 2
    End Enum

#Region "Pfade, Registry, Verbindungen"
    Public RegCu As String = "Software\DordaVia\RenleLor"
    Public RegKey As String = "Software\DordaVia\RenleLor"
    Public CacheOrdner As String = GB_Helper.Folders.Local_Machine.CommonAppData & "DordaVia\RenleLor\Cache\"
    Public DebugFolder As String = ""
    Public ErFn As String = GB_Helper.SessionTemp & "Fehlerbericht.txt"
    Public OutFn, ScreenS, UserActionLogString As String
    Public oConnConStr, Files_oConnConStr As String
    Public CPU_Cores As Integer = Environment.ProcessorCount
    Public DieserComputerName As String = Environment.MachineName
    Public FntFakt As Double = 1
#End Region

#Region "Zustände"
    Public AllowULog, DebugInfo, WP41Importer, MissingDisplayDriver, MainBlended, isShuttingDown As Boolean
    Public RestartNormal, RestartAsAdmin, DelCurrentUserSettings, RestoreDone, MoveDone, DBRestore, DBzerschossen, isNewGlobalSet As Boolean
    Public CancelAllThreads, JetztZaehlen, JetztDBInfoErstellen, JetztSysIconsPreload, Jetzt_16erIconsExtrahieren As Boolean
    Public SysIconsPreloadLaeuft, Preload_SysIconsDone, DateiIconsSindExtrahiert, DatentraegListeWirdGeladen, OrdnerNichtLaden As Boolean
    Public ArchivierenFensterGeoeffnet, Archivieren_ZippNeedPassword, Archivieren_ZippPasswordCanceled, tempKeinFreeUp As Boolean
    Public ReportAlsDateiSpeichern, ReportIsCreating, ReportSendedCompleted, DruckExport_IstExport, SProgressCancel, LeadInited As Boolean
    Public SaveLicDB, ShowOrderWiz, ZeigeSperrHinweis, UserOKClicked, mindRevChecked As Boolean
    Public mindRev, OptStartenMit, AnzPreloadedIcons As Integer
    Public Archivieren_ZippDatei, Archivieren_ZippKennwort, ArchivierenFreiUNC, NeuKateID, NeuKateName, ReportExportDateiname As String
    Public DateiOeffnenSuchen_Result, DateiOeffnenSuchen_OrdnerDateiname, DateiOeffnenSuchen_OriginalLaufwerk As String
    Public Arr_Listimage_Keys, Arr_PreloadedIconNames, Arr_Extensionen_Gefaehrlich As ArrayList
    Public PreLoadedIcon() As Image

    ''' <summary>Startfenster, vom Starter gesetzt.</summary>
    Public Start As Form
#End Region

#Region "Steuerelemente, Stile, Archiv-Einstellungen"
    Public DSC3Extended_CompressionLevel As Xceed.Compression.CompressionLevel
    Public DSC3Extended_CompressionMethod As Xceed.Compression.CompressionMethod
    Public DSC3Extended_EncryptionMethod As Xceed.Zip.EncryptionMethod
    Public GridCS_Normal, GridCS_Alternate, GridCS_Compressed, GridCS_Hidden, GridCS_System, GridCS_Encrypted As C1.Win.C1FlexGrid.CellStyle
    Public NodeStyle_Compressed, NodeStyle_Hidden, NodeStyle_System, NodeStyle_Encrypted As DevComponents.DotNetBar.ElementStyle
    Public SProgBar, PrtProgress As DevComponents.DotNetBar.Controls.ProgressBarX
    Public SprogCancel As DevComponents.DotNetBar.ButtonX
#End Region

    ''' <summary>Dienste für den Fehlerbericht; das Ende des Sendens setzt ReportSendedCompleted.</summary>
    Public WithEvents GBService As New de.dordavia.services.Service

    ''' <summary>The lowest revision the services still serve (asked at the start); VersionOK compares with it.</summary>
    Private Sub GBService_mindRev_DSC3Completed(ByVal sender As Object, ByVal e As de.dordavia.services.mindRev_DSC3CompletedEventArgs) Handles GBService.mindRev_DSC3Completed
        If e.Error IsNot Nothing Then Exit Sub
        mindRev = e.Result
        mindRevChecked = True
    End Sub

    Private Sub GBService_sendReportCompleted(ByVal sender As Object, ByVal e As de.dordavia.services.sendReportCompletedEventArgs) Handles GBService.sendReportCompleted
        ReportSendedCompleted = True
    End Sub

    ''' <summary>PreLoadedIcon.Item(i) wie bei einer Liste.</summary>
    <Runtime.CompilerServices.Extension()>
    Public Function Item(ByVal Bilder() As Image, ByVal Index As Integer) As Image
        Return Bilder(Index)
    End Function

End Module
