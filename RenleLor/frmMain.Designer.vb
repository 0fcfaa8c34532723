Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.StatusLabel1 = New DevComponents.DotNetBar.LabelItem
        Me.lbl_Progress = New DevComponents.DotNetBar.LabelItem
        Me.ProgressBarItem1 = New DevComponents.DotNetBar.ProgressBarItem
        Me.lbl_DBInfo = New DevComponents.DotNetBar.LabelItem
        Me.btn_OpenForms = New DevComponents.DotNetBar.ButtonItem
        Me.lbl_VersionsInfo = New DevComponents.DotNetBar.LabelItem
        Me.RibbonControlMain = New DevComponents.DotNetBar.RibbonControl
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar_Refresh = New DevComponents.DotNetBar.RibbonBar
        Me.btn_RefreshAll = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar9 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_Drucken = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar6 = New DevComponents.DotNetBar.RibbonBar
        Me.mnu_Spalten = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP0 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP1 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP3 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP4 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP5 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_SP6 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_RowWordWrap = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AutoSizeCols = New DevComponents.DotNetBar.ButtonItem
        Me.btn_ResetColView = New DevComponents.DotNetBar.ButtonItem
        Me.btn_RowWordWrap2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AutoSizeCols2 = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_Untereinander = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Nebeneinander = New DevComponents.DotNetBar.ButtonItem
        Me.btn_KeineVorschau = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.btn_DriveIcon = New DevComponents.DotNetBar.ButtonItem
        Me.GalleryContainer1 = New DevComponents.DotNetBar.GalleryContainer
        Me.btn_DriveIcon00 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon01 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon02 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon03 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon04 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon05 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon06 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon07 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon08 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon09 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon10 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon11 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon12 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon13 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon14 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon15 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon16 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon17 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon18 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon19 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon20 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon21 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon22 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon23 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon24 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon25 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon26 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon27 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon28 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon29 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon30 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon31 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon32 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon_Aktuelles = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DriveIcon33 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DTLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar_Filter = New DevComponents.DotNetBar.RibbonBar
        Me.btn_DateiFilterAnAus2 = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_ErweiterteSuche = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar_Kategorien = New DevComponents.DotNetBar.RibbonBar
        Me.btn_Kategorie_Neu = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Kategorie_Umbenennen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Kategorie_Loeschen = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_Archivieren = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar7 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_ImportDSC2 = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_Backup = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Restore = New DevComponents.DotNetBar.ButtonItem
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.menuFileContainer = New DevComponents.DotNetBar.ItemContainer
        Me.menuFileTwoColumnContainer = New DevComponents.DotNetBar.ItemContainer
        Me.menuFileItems = New DevComponents.DotNetBar.ItemContainer
        Me.btn_Archivieren2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_ErweiterteSuche2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Backup2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Restore3 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.btn_Drucken2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_ImportDSC22 = New DevComponents.DotNetBar.ButtonItem
        Me.menuFileMRU = New DevComponents.DotNetBar.ItemContainer
        Me.btn_Hilfethemen2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Updateservice = New DevComponents.DotNetBar.ButtonItem
        Me.btn_About = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.btn_RestartAdmin = New DevComponents.DotNetBar.ButtonItem
        Me.menuFileBottomContainer = New DevComponents.DotNetBar.ItemContainer
        Me.btn_Sprache = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Sprache_Deutsch = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Sprache_Englisch = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Optionen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Beenden = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.RibbonTabItem3 = New DevComponents.DotNetBar.RibbonTabItem
        Me.lbl_Debug_Info = New DevComponents.DotNetBar.LabelItem
        Me.btn_Sprache2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Sprache_Deutsch2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Sprache_Englisch2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Hilfethemen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Archivieren3 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_ErweiterteSuche3 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Backup3 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Backup4 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Restore2 = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Updateservice2 = New DevComponents.DotNetBar.ButtonItem
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar
        Me.Kontext_Kategorien = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_Kategorie_Neu = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_Kategorie_Umbenennen = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_Kategorie_Loeschen = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_Datentraeger = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_DriveIcon = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_DTLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_MoveToKate = New DevComponents.DotNetBar.ButtonItem
        Me.btn_RefreshThisTree = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AlleDatentraegerMarkieren = New DevComponents.DotNetBar.ButtonItem
        Me.Mnu_DrInfo = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_OrdnerTree = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_OrdnerLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_OrdnerListe = New DevComponents.DotNetBar.ButtonItem
        Me.btn_OrdnerOeffnen = New DevComponents.DotNetBar.ButtonItem
        Me.mnu_OrdnerLoeschen2 = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_Dateiliste = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DateiOeffnen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_DateiLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_Datei = New DevComponents.DotNetBar.ButtonItem
        Me.btn_OpenFile = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Gehezu1 = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_Anderer = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Gehezu2 = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_OrdnerDateien = New DevComponents.DotNetBar.ButtonItem
        Me.btn_OrdnerDateienLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_UpdateService = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_RAMwatch = New System.Windows.Forms.Timer(Me.components)
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.Panel_FilterBearbeiten = New System.Windows.Forms.Panel
        Me.Lvw_VerfuegbareExtensions = New DevComponents.DotNetBar.Controls.ListViewEx
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_FilterEditOK = New DevComponents.DotNetBar.ButtonX
        Me.btn_FilterEditCancel = New DevComponents.DotNetBar.ButtonX
        Me.btn_FilterLoeschen2 = New DevComponents.DotNetBar.ButtonX
        Me.txt_Filtername = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx
        Me.Lvw_DateiFilter = New DevComponents.DotNetBar.Controls.ListViewEx
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btn_RefreshFilter = New DevComponents.DotNetBar.ButtonX
        Me.RibbonBar8 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_DateiFilterAnAus = New DevComponents.DotNetBar.ButtonItem
        Me.btn_FilterNeu = New DevComponents.DotNetBar.ButtonItem
        Me.btn_FilterEdit = New DevComponents.DotNetBar.ButtonItem
        Me.btn_FilterLoeschen = New DevComponents.DotNetBar.ButtonItem
        Me.NavBtn_Filter = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel3 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.Panel_Suchergebnis = New System.Windows.Forms.Panel
        Me.Tree_Suchergebnis = New DevComponents.AdvTree.AdvTree
        Me.Node1 = New DevComponents.AdvTree.Node
        Me.NodeConnector3 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx
        Me.ExpandablePanel_Suchoptionen = New DevComponents.DotNetBar.ExpandablePanel
        Me.Panel_SuchenSpalten = New System.Windows.Forms.Panel
        Me.chk_Suchen_Spalte_ID3Tag = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Titel = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Interpret = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Album = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_DateienOrdner = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Nummer = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_AufbewOrt = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Notizen = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Notiz = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Spalte_Bez = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_NurSpalten = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Alles = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_Dokumentvorschauen = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchen_GanzesWort = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pic_Progress_Suche = New System.Windows.Forms.PictureBox
        Me.txt_Benutzersuche = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.NavBtn_Suchen = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.Tree_Kategorien = New DevComponents.AdvTree.AdvTree
        Me.ColumnHeader1 = New DevComponents.AdvTree.ColumnHeader
        Me.ColumnHeader2 = New DevComponents.AdvTree.ColumnHeader
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle
        Me.NavBtn_Kategorien = New DevComponents.DotNetBar.ButtonItem
        Me.Cell1 = New DevComponents.AdvTree.Cell
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter
        Me.tmr_ThreadUeberwachung = New System.Windows.Forms.Timer(Me.components)
        Me.Tree_Datentraeger = New DevComponents.AdvTree.AdvTree
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.btn_OrdnerStrucktLadenAbbrechen = New DevComponents.DotNetBar.ButtonX
        Me.ProgressBarX1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle
        Me.ExpandableSplitter2 = New DevComponents.DotNetBar.ExpandableSplitter
        Me.Panel_Datentraeger = New System.Windows.Forms.Panel
        Me.Bar2 = New DevComponents.DotNetBar.Bar
        Me.lbl_Bar2Info = New DevComponents.DotNetBar.LabelItem
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.Panel_DateienOrdner = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_Mehrfachmarkierung = New System.Windows.Forms.Panel
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage3 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Panel_ArchivInfo = New System.Windows.Forms.Panel
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage2 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Grid_Dateiliste = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_AudioTracks = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ExpandableSplitter3 = New DevComponents.DotNetBar.ExpandableSplitter
        Me.Bar3 = New DevComponents.DotNetBar.Bar
        Me.lbl_DateilisteInfo = New DevComponents.DotNetBar.LabelItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Table_AudioInfo = New RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered(Me.components)
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Panel_AudioAlbum = New DevComponents.DotNetBar.PanelEx
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX
        Me.txt_AudioCD_Album = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Interpret = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Genre = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Jahr = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Aufbewort = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Nummer = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Notiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Table_DRInfo = New RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered(Me.components)
        Me.txt_OrdnerNotiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.Panel_Datentraegerbezeichnung = New DevComponents.DotNetBar.PanelEx
        Me.Image_Datentraeger = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.txt_Bezeichnung = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Aufbewahrungsort = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_DatentraegerNr = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Datentraegernotiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lbl_DRInfo = New DevComponents.DotNetBar.LabelX
        Me.ExpandableSplitter_DateienVorschau = New DevComponents.DotNetBar.ExpandableSplitter
        Me.Panel_Vorschau = New System.Windows.Forms.Panel
        Me.TabControl_Preview = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.TabItem_Nix = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel
        Me.Grid_Preview = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabItem_Xls = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel
        Me.TextControl_Preview = New TXTextControl.TextControl
        Me.TabItem_doc = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel
        Me.TextBox_Preview = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TabItem_Txt = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.PictureBox_Preview = New System.Windows.Forms.PictureBox
        Me.TabItem_pic = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.lbl_InfoKeineVorschau = New DevComponents.DotNetBar.LabelX
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx
        Me.btn_VorschauSchliessen = New DevComponents.DotNetBar.ButtonX
        Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList32 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmr_ShowExtractCache = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.tmr_DRVLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_CancelAndLoadTreeNode = New System.Windows.Forms.Timer(Me.components)
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonControlMain.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel2.SuspendLayout()
        Me.Panel_FilterBearbeiten.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.NavigationPanePanel3.SuspendLayout()
        Me.Panel_Suchergebnis.SuspendLayout()
        CType(Me.Tree_Suchergebnis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_Suchoptionen.SuspendLayout()
        Me.Panel_SuchenSpalten.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pic_Progress_Suche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanePanel1.SuspendLayout()
        CType(Me.Tree_Kategorien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tree_Datentraeger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tree_Datentraeger.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.Panel_Datentraeger.SuspendLayout()
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_DateienOrdner.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_Mehrfachmarkierung.SuspendLayout()
        Me.Panel_ArchivInfo.SuspendLayout()
        CType(Me.Grid_Dateiliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_AudioTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Table_AudioInfo.SuspendLayout()
        Me.Table_DRInfo.SuspendLayout()
        Me.Panel_Vorschau.SuspendLayout()
        CType(Me.TabControl_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Preview.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        CType(Me.Grid_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel4.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StatusLabel1, Me.lbl_Progress, Me.ProgressBarItem1, Me.lbl_DBInfo, Me.btn_OpenForms, Me.lbl_VersionsInfo})
        Me.Bar1.Location = New System.Drawing.Point(5, 865)
        Me.Bar1.MaximumSize = New System.Drawing.Size(15000, 24)
        Me.Bar1.MinimumSize = New System.Drawing.Size(200, 24)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1165, 24)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel1.Image = My.Resources.Resources.Info_16
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Text = "LabelItem1"
        '
        'lbl_Progress
        '
        Me.lbl_Progress.BeginGroup = True
        Me.lbl_Progress.Name = "lbl_Progress"
        Me.lbl_Progress.Text = "LabelItem1"
        Me.lbl_Progress.Visible = False
        '
        'ProgressBarItem1
        '
        Me.ProgressBarItem1.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarItem1.ChunkGradientAngle = 0.0!
        Me.ProgressBarItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressBarItem1.Name = "ProgressBarItem1"
        Me.ProgressBarItem1.RecentlyUsed = False
        Me.ProgressBarItem1.Visible = False
        Me.ProgressBarItem1.Width = 250
        '
        'lbl_DBInfo
        '
        Me.lbl_DBInfo.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.lbl_DBInfo.Name = "lbl_DBInfo"
        Me.lbl_DBInfo.Text = "lbl_DBInfo"
        '
        'btn_OpenForms
        '
        Me.btn_OpenForms.AutoExpandOnClick = True
        Me.btn_OpenForms.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_OpenForms.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_OpenForms.Image = My.Resources.Resources.Fenster_16
        Me.btn_OpenForms.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_OpenForms.Name = "btn_OpenForms"
        Me.btn_OpenForms.Text = "Geöffnete Fenster"
        Me.btn_OpenForms.Visible = False
        '
        'lbl_VersionsInfo
        '
        Me.lbl_VersionsInfo.BeginGroup = True
        Me.lbl_VersionsInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VersionsInfo.Image = My.Resources.Resources.Lizenz_16
        Me.lbl_VersionsInfo.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.lbl_VersionsInfo.Name = "lbl_VersionsInfo"
        Me.lbl_VersionsInfo.Text = "Version 5.xx.xxx"
        '
        'RibbonControlMain
        '
        '
        '
        '
        Me.RibbonControlMain.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonControlMain.CanCustomize = False
        Me.RibbonControlMain.CaptionVisible = True
        Me.RibbonControlMain.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControlMain.Controls.Add(Me.RibbonPanel3)
        Me.RibbonControlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControlMain.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.RibbonTabItem1, Me.RibbonTabItem3, Me.lbl_Debug_Info, Me.btn_Sprache2, Me.btn_Hilfethemen})
        Me.RibbonControlMain.KeyTipsFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RibbonControlMain.Location = New System.Drawing.Point(5, 1)
        Me.RibbonControlMain.Name = "RibbonControlMain"
        Me.RibbonControlMain.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControlMain.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Archivieren3, Me.btn_ErweiterteSuche3, Me.btn_Backup3, Me.btn_Updateservice2})
        Me.RibbonControlMain.Size = New System.Drawing.Size(1165, 151)
        Me.RibbonControlMain.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonControlMain.SystemText.MaximizeRibbonText = "&Maximize the Ribbon"
        Me.RibbonControlMain.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon"
        Me.RibbonControlMain.SystemText.QatAddItemText = "&Add to Quick Access Toolbar"
        Me.RibbonControlMain.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>"
        Me.RibbonControlMain.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar..."
        Me.RibbonControlMain.SystemText.QatDialogAddButton = "&Add >>"
        Me.RibbonControlMain.SystemText.QatDialogCancelButton = "Cancel"
        Me.RibbonControlMain.SystemText.QatDialogCaption = "Customize Quick Access Toolbar"
        Me.RibbonControlMain.SystemText.QatDialogCategoriesLabel = "&Choose commands from:"
        Me.RibbonControlMain.SystemText.QatDialogOkButton = "OK"
        Me.RibbonControlMain.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon"
        Me.RibbonControlMain.SystemText.QatDialogRemoveButton = "&Remove"
        Me.RibbonControlMain.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon"
        Me.RibbonControlMain.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon"
        Me.RibbonControlMain.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar"
        Me.RibbonControlMain.TabGroupHeight = 14
        Me.RibbonControlMain.TabIndex = 2
        Me.RibbonControlMain.Text = "RibbonControl1"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar_Refresh)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar9)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar6)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar2)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar_Filter)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar4)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar_Kategorien)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar1)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 51)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(1165, 98)
        '
        '
        '
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.TabIndex = 1
        '
        'RibbonBar_Refresh
        '
        Me.RibbonBar_Refresh.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar_Refresh.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar_Refresh.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Refresh.ContainerControlProcessDialogKey = True
        Me.RibbonBar_Refresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar_Refresh.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_RefreshAll})
        Me.RibbonBar_Refresh.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar_Refresh.Location = New System.Drawing.Point(1006, 0)
        Me.RibbonBar_Refresh.Name = "RibbonBar_Refresh"
        Me.RibbonBar_Refresh.Size = New System.Drawing.Size(95, 95)
        Me.RibbonBar_Refresh.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar_Refresh.TabIndex = 10
        Me.RibbonBar_Refresh.Text = "&Aktualisieren"
        '
        '
        '
        Me.RibbonBar_Refresh.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar_Refresh.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_RefreshAll
        '
        Me.btn_RefreshAll.AlternateShortCutText = "F5"
        Me.btn_RefreshAll.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_RefreshAll.Image = My.Resources.Resources.Refresh_Blau_32
        Me.btn_RefreshAll.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_RefreshAll.Name = "btn_RefreshAll"
        Me.btn_RefreshAll.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.btn_RefreshAll.SubItemsExpandWidth = 14
        Me.btn_RefreshAll.Text = "&Alles" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktualisieren"
        '
        'RibbonBar9
        '
        Me.RibbonBar9.AutoOverflowEnabled = False
        '
        '
        '
        Me.RibbonBar9.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar9.ContainerControlProcessDialogKey = True
        Me.RibbonBar9.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Drucken})
        Me.RibbonBar9.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar9.Location = New System.Drawing.Point(922, 0)
        Me.RibbonBar9.Name = "RibbonBar9"
        Me.RibbonBar9.Size = New System.Drawing.Size(84, 95)
        Me.RibbonBar9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar9.TabIndex = 9
        Me.RibbonBar9.Text = "D&rucken/Export"
        '
        '
        '
        Me.RibbonBar9.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar9.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_Drucken
        '
        Me.btn_Drucken.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Drucken.Image = My.Resources.Resources.DruckenExport_60x32
        Me.btn_Drucken.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Drucken.Name = "btn_Drucken"
        Me.btn_Drucken.SubItemsExpandWidth = 14
        Me.btn_Drucken.Text = "&Drucken und exportieren..."
        '
        'RibbonBar6
        '
        Me.RibbonBar6.AutoOverflowEnabled = False
        '
        '
        '
        Me.RibbonBar6.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar6.ContainerControlProcessDialogKey = True
        Me.RibbonBar6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu_Spalten, Me.btn_RowWordWrap2, Me.btn_AutoSizeCols2})
        Me.RibbonBar6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.RibbonBar6.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar6.Location = New System.Drawing.Point(760, 0)
        Me.RibbonBar6.Name = "RibbonBar6"
        Me.RibbonBar6.Size = New System.Drawing.Size(162, 95)
        Me.RibbonBar6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar6.TabIndex = 8
        Me.RibbonBar6.Text = "A&nsicht"
        '
        '
        '
        Me.RibbonBar6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar6.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'mnu_Spalten
        '
        Me.mnu_Spalten.AutoExpandOnClick = True
        Me.mnu_Spalten.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu_Spalten.Image = My.Resources.Resources.Spalten_16
        Me.mnu_Spalten.Name = "mnu_Spalten"
        Me.mnu_Spalten.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_SP0, Me.btn_SP1, Me.btn_SP2, Me.btn_SP3, Me.btn_SP4, Me.btn_SP5, Me.btn_SP6, Me.btn_RowWordWrap, Me.btn_AutoSizeCols, Me.btn_ResetColView})
        Me.mnu_Spalten.SubItemsExpandWidth = 14
        Me.mnu_Spalten.Text = "S&palten"
        '
        'btn_SP0
        '
        Me.btn_SP0.Enabled = False
        Me.btn_SP0.Name = "btn_SP0"
        Me.btn_SP0.Text = "Name"
        Me.btn_SP0.Visible = False
        '
        'btn_SP1
        '
        Me.btn_SP1.Name = "btn_SP1"
        Me.btn_SP1.Text = "Größe"
        '
        'btn_SP2
        '
        Me.btn_SP2.Name = "btn_SP2"
        Me.btn_SP2.Text = "Typ"
        '
        'btn_SP3
        '
        Me.btn_SP3.Name = "btn_SP3"
        Me.btn_SP3.Text = "Geändert"
        '
        'btn_SP4
        '
        Me.btn_SP4.Name = "btn_SP4"
        Me.btn_SP4.Text = "Attr"
        '
        'btn_SP5
        '
        Me.btn_SP5.Name = "btn_SP5"
        Me.btn_SP5.Text = "Infos"
        '
        'btn_SP6
        '
        Me.btn_SP6.Name = "btn_SP6"
        Me.btn_SP6.Text = "Notiz"
        '
        'btn_RowWordWrap
        '
        Me.btn_RowWordWrap.BeginGroup = True
        Me.btn_RowWordWrap.Image = My.Resources.Resources.Zeilenumbruch_16
        Me.btn_RowWordWrap.Name = "btn_RowWordWrap"
        Me.btn_RowWordWrap.Text = "Zeilenumbruch in Zellen"
        '
        'btn_AutoSizeCols
        '
        Me.btn_AutoSizeCols.AlternateShortCutText = "Strg+O"
        Me.btn_AutoSizeCols.Image = My.Resources.Resources.Spaltenbreiten_16
        Me.btn_AutoSizeCols.Name = "btn_AutoSizeCols"
        Me.btn_AutoSizeCols.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlO)
        Me.btn_AutoSizeCols.Text = "Spaltenbreiten anpassen"
        '
        'btn_ResetColView
        '
        Me.btn_ResetColView.BeginGroup = True
        Me.btn_ResetColView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_ResetColView.Image = My.Resources.Resources.Kreuz_Grau_16
        Me.btn_ResetColView.Name = "btn_ResetColView"
        Me.btn_ResetColView.Text = "Spaltenansicht zurücksetzen"
        '
        'btn_RowWordWrap2
        '
        Me.btn_RowWordWrap2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_RowWordWrap2.Image = My.Resources.Resources.Zeilenumbruch_16
        Me.btn_RowWordWrap2.Name = "btn_RowWordWrap2"
        Me.btn_RowWordWrap2.SubItemsExpandWidth = 14
        Me.btn_RowWordWrap2.Text = "&Zeilenumbruch in Zellen"
        '
        'btn_AutoSizeCols2
        '
        Me.btn_AutoSizeCols2.AlternateShortCutText = "Strg+O"
        Me.btn_AutoSizeCols2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_AutoSizeCols2.Image = My.Resources.Resources.Spaltenbreiten_16
        Me.btn_AutoSizeCols2.Name = "btn_AutoSizeCols2"
        Me.btn_AutoSizeCols2.SubItemsExpandWidth = 14
        Me.btn_AutoSizeCols2.Text = "Spaltenbre&iten anpassen"
        '
        'RibbonBar3
        '
        Me.RibbonBar3.AutoOverflowEnabled = False
        '
        '
        '
        Me.RibbonBar3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.ContainerControlProcessDialogKey = True
        Me.RibbonBar3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Untereinander, Me.btn_Nebeneinander, Me.btn_KeineVorschau})
        Me.RibbonBar3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.RibbonBar3.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar3.Location = New System.Drawing.Point(646, 0)
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Size = New System.Drawing.Size(114, 95)
        Me.RibbonBar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar3.TabIndex = 5
        Me.RibbonBar3.Text = "Datei-&Vorschau"
        '
        '
        '
        Me.RibbonBar3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_Untereinander
        '
        Me.btn_Untereinander.AlternateShortCutText = "Strg+Runter"
        Me.btn_Untereinander.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Untereinander.Image = My.Resources.Resources.Vorschau_Unter_16
        Me.btn_Untereinander.Name = "btn_Untereinander"
        Me.btn_Untereinander.OptionGroup = "AnsichtVorschau"
        Me.btn_Untereinander.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlDown)
        Me.btn_Untereinander.SubItemsExpandWidth = 14
        Me.btn_Untereinander.Text = "Unt&ereinander"
        '
        'btn_Nebeneinander
        '
        Me.btn_Nebeneinander.AlternateShortCutText = "Strg+Rechts"
        Me.btn_Nebeneinander.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Nebeneinander.Image = My.Resources.Resources.Vorschau_Neben_16
        Me.btn_Nebeneinander.Name = "btn_Nebeneinander"
        Me.btn_Nebeneinander.OptionGroup = "AnsichtVorschau"
        Me.btn_Nebeneinander.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlRight)
        Me.btn_Nebeneinander.SubItemsExpandWidth = 14
        Me.btn_Nebeneinander.Text = "Ne&beneinander"
        '
        'btn_KeineVorschau
        '
        Me.btn_KeineVorschau.AlternateShortCutText = "Strg+0"
        Me.btn_KeineVorschau.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_KeineVorschau.Image = My.Resources.Resources.Vorschau_keine_16
        Me.btn_KeineVorschau.Name = "btn_KeineVorschau"
        Me.btn_KeineVorschau.OptionGroup = "AnsichtVorschau"
        Me.btn_KeineVorschau.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.Ctrl0)
        Me.btn_KeineVorschau.SubItemsExpandWidth = 14
        Me.btn_KeineVorschau.Text = "&Keine Vorschau"
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = False
        '
        '
        '
        Me.RibbonBar2.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.ContainerControlProcessDialogKey = True
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.btn_DTLoeschen})
        Me.RibbonBar2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.RibbonBar2.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar2.Location = New System.Drawing.Point(498, 0)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(148, 95)
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar2.TabIndex = 4
        Me.RibbonBar2.Text = "&Datenträger"
        '
        '
        '
        Me.RibbonBar2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar2.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DriveIcon})
        '
        'btn_DriveIcon
        '
        Me.btn_DriveIcon.AutoExpandOnClick = True
        Me.btn_DriveIcon.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DriveIcon.Image = My.Resources.Resources.DR_Fixed_C_32
        Me.btn_DriveIcon.Name = "btn_DriveIcon"
        Me.btn_DriveIcon.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GalleryContainer1})
        Me.btn_DriveIcon.Text = "Datenträger" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S&ymbol..."
        '
        'GalleryContainer1
        '
        '
        '
        '
        Me.GalleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.EnableGalleryPopup = False
        Me.GalleryContainer1.MinimumSize = New System.Drawing.Size(150, 200)
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DriveIcon00, Me.btn_DriveIcon01, Me.btn_DriveIcon02, Me.btn_DriveIcon03, Me.btn_DriveIcon04, Me.btn_DriveIcon05, Me.btn_DriveIcon06, Me.btn_DriveIcon07, Me.btn_DriveIcon08, Me.btn_DriveIcon09, Me.btn_DriveIcon10, Me.btn_DriveIcon11, Me.btn_DriveIcon12, Me.btn_DriveIcon13, Me.btn_DriveIcon14, Me.btn_DriveIcon15, Me.btn_DriveIcon16, Me.btn_DriveIcon17, Me.btn_DriveIcon18, Me.btn_DriveIcon19, Me.btn_DriveIcon20, Me.btn_DriveIcon21, Me.btn_DriveIcon22, Me.btn_DriveIcon23, Me.btn_DriveIcon24, Me.btn_DriveIcon25, Me.btn_DriveIcon26, Me.btn_DriveIcon27, Me.btn_DriveIcon28, Me.btn_DriveIcon29, Me.btn_DriveIcon30, Me.btn_DriveIcon31, Me.btn_DriveIcon32, Me.btn_DriveIcon_Aktuelles, Me.btn_DriveIcon33})
        Me.GalleryContainer1.Text = "GalleryContainer1"
        '
        'btn_DriveIcon00
        '
        Me.btn_DriveIcon00.Image = My.Resources.Resources.DR_CDRom_32
        Me.btn_DriveIcon00.Name = "btn_DriveIcon00"
        Me.btn_DriveIcon00.Tag = "0"
        Me.btn_DriveIcon00.Text = "ButtonItem12"
        '
        'btn_DriveIcon01
        '
        Me.btn_DriveIcon01.Image = My.Resources.Resources.DR_AudioCD_32
        Me.btn_DriveIcon01.Name = "btn_DriveIcon01"
        Me.btn_DriveIcon01.Tag = "1"
        Me.btn_DriveIcon01.Text = "ButtonItem14"
        '
        'btn_DriveIcon02
        '
        Me.btn_DriveIcon02.Image = My.Resources.Resources.DR_Fixed_32
        Me.btn_DriveIcon02.Name = "btn_DriveIcon02"
        Me.btn_DriveIcon02.Tag = "2"
        Me.btn_DriveIcon02.Text = "ButtonItem15"
        '
        'btn_DriveIcon03
        '
        Me.btn_DriveIcon03.Image = My.Resources.Resources.DR_Fixed_C_32
        Me.btn_DriveIcon03.Name = "btn_DriveIcon03"
        Me.btn_DriveIcon03.Tag = "3"
        Me.btn_DriveIcon03.Text = "ButtonItem16"
        '
        'btn_DriveIcon04
        '
        Me.btn_DriveIcon04.Image = My.Resources.Resources.DR_Network_32
        Me.btn_DriveIcon04.Name = "btn_DriveIcon04"
        Me.btn_DriveIcon04.Tag = "4"
        Me.btn_DriveIcon04.Text = "ButtonItem17"
        '
        'btn_DriveIcon05
        '
        Me.btn_DriveIcon05.Image = My.Resources.Resources.DR_Removeable_32
        Me.btn_DriveIcon05.Name = "btn_DriveIcon05"
        Me.btn_DriveIcon05.Tag = "5"
        Me.btn_DriveIcon05.Text = "ButtonItem18"
        '
        'btn_DriveIcon06
        '
        Me.btn_DriveIcon06.Image = My.Resources.Resources.DR_Other_32
        Me.btn_DriveIcon06.Name = "btn_DriveIcon06"
        Me.btn_DriveIcon06.Tag = "6"
        Me.btn_DriveIcon06.Text = "ButtonItem19"
        '
        'btn_DriveIcon07
        '
        Me.btn_DriveIcon07.Image = My.Resources.Resources.Drive07_32
        Me.btn_DriveIcon07.Name = "btn_DriveIcon07"
        Me.btn_DriveIcon07.Tag = "7"
        Me.btn_DriveIcon07.Text = "ButtonItem20"
        '
        'btn_DriveIcon08
        '
        Me.btn_DriveIcon08.Image = My.Resources.Resources.Drive08_32
        Me.btn_DriveIcon08.Name = "btn_DriveIcon08"
        Me.btn_DriveIcon08.Tag = "8"
        Me.btn_DriveIcon08.Text = "ButtonItem20"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
