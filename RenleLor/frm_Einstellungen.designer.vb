Imports DevComponents.DotNetBar
Partial Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Einstellungen))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.btn_Allgemein = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Darstellung = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Archivieren = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Datenbank = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Erweitert = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonItem
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel
        Me.btn_DB_Optimierung = New DevComponents.DotNetBar.ButtonX
        Me.PanelWirdVerschoben = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.lbl_MainInfo = New DevComponents.DotNetBar.LabelX
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX
        Me.btn_AndereDB = New DevComponents.DotNetBar.ButtonX
        Me.btn_DBVerschieben = New DevComponents.DotNetBar.ButtonX
        Me.txt_DBOrdner = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX
        Me.PanelAdminNeeded2 = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Tab_Datenbank = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.cbo_Farbschema = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.cbo_FarbeSystem = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbo_FarbeHidden = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbo_FarbeEncrypted = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cbo_FarbeCompressed = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Tab_Darstellung = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.btn_LizAendern = New DevComponents.DotNetBar.ButtonX
        Me.chk_DisableTooltipps = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.chk_Suchopt_OpenFile = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Suchopt_ShowFile = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX
        Me.chk_WarnungGefDateitypen = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.btn_ClearAutoCompletes = New DevComponents.DotNetBar.ButtonX
        Me.chk_PreviewDoppelklick = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Tab_Allgemein = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel
        Me.ExpandablePanel_AudioCD = New DevComponents.DotNetBar.ExpandablePanel
        Me.chk_AudioCD_Freedb = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_AudioCD_CDText = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ExpandablePanel_ID3 = New DevComponents.DotNetBar.ExpandablePanel
        Me.chk_Archivieren_ID3Tag = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minID3 = New DevComponents.Editors.IntegerInput
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel_Bilder = New DevComponents.DotNetBar.ExpandablePanel
        Me.chk_Archivieren_PIC = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_PIC = New DevComponents.Editors.IntegerInput
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minBild = New DevComponents.Editors.IntegerInput
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel_PDF = New DevComponents.DotNetBar.ExpandablePanel
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minPDF = New DevComponents.Editors.IntegerInput
        Me.chk_Archivieren_PDF = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_PDF = New DevComponents.Editors.IntegerInput
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel_TextDateien = New DevComponents.DotNetBar.ExpandablePanel
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minTXT = New DevComponents.Editors.IntegerInput
        Me.chk_Archivieren_TXT = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_TXT = New DevComponents.Editors.IntegerInput
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel_WordExcel = New DevComponents.DotNetBar.ExpandablePanel
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minExcel = New DevComponents.Editors.IntegerInput
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX
        Me.Num_Archivieren_minWord = New DevComponents.Editors.IntegerInput
        Me.chk_Archivieren_DOC = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_DOC = New DevComponents.Editors.IntegerInput
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.chk_Archivieren_XLS = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_XLS = New DevComponents.Editors.IntegerInput
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.ExpandablePanel_Allgemein = New DevComponents.DotNetBar.ExpandablePanel
        Me.chk_Disable_ZippPwd = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Arch_MutiThread = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_ReadICOIco = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_ReadEXEIco = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_Zip_Ordner = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.SliderArchivierenPrioritaet = New DevComponents.DotNetBar.Controls.Slider
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX
        Me.chk_RAR_Ordner = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Num_Archivieren_maxMB = New DevComponents.Editors.IntegerInput
        Me.chk_CAB_Ordner = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Tab_Archivieren2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel
        Me.btn_ResetSysIcons = New DevComponents.DotNetBar.ButtonX
        Me.btn_ResetUserSetting = New DevComponents.DotNetBar.ButtonX
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX
        Me.ItemPanel_CPUCores = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBoxItem1 = New DevComponents.DotNetBar.CheckBoxItem
        Me.cbo_ProzessPrio = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.PanelAdminNeeded1 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX
        Me.chk_UpdateService = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Tab_Erweitert = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.btn_Uebernehmen = New DevComponents.DotNetBar.ButtonX
        Me.PanelButtons = New System.Windows.Forms.Panel
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.tmr_WartenAufDBVerschiebenBeendet = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.PanelWirdVerschoben.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAdminNeeded2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel6.SuspendLayout()
        Me.ExpandablePanel_AudioCD.SuspendLayout()
        Me.ExpandablePanel_ID3.SuspendLayout()
        CType(Me.Num_Archivieren_minID3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_Bilder.SuspendLayout()
        CType(Me.Num_Archivieren_PIC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_minBild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_PDF.SuspendLayout()
        CType(Me.Num_Archivieren_minPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_PDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_TextDateien.SuspendLayout()
        CType(Me.Num_Archivieren_minTXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_TXT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_WordExcel.SuspendLayout()
        CType(Me.Num_Archivieren_minExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_minWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_DOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Archivieren_XLS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel_Allgemein.SuspendLayout()
        CType(Me.Num_Archivieren_maxMB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel5.SuspendLayout()
        Me.PanelAdminNeeded1.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_OK.Enabled = False
        Me.btn_OK.FocusCuesEnabled = False
        Me.btn_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(4, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(112, 32)
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "&OK"
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(250, 4)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(112, 32)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Abbrechen.TabIndex = 7
        Me.btn_Abbrechen.Text = "&Schließen"
        '
        'tmr_Load
        '
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 24)
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.PaddingBottom = 1
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 1
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 1
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 1
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Allgemein, Me.btn_Darstellung, Me.btn_Archivieren, Me.btn_Datenbank, Me.btn_Erweitert, Me.btn_Hilfe})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(12, 12)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(160, 508)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ItemPanel1.TabIndex = 8
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'btn_Allgemein
        '
        Me.btn_Allgemein.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Allgemein.Image = My.Resources.Resources.Opt_Allgemein_24
        Me.btn_Allgemein.Name = "btn_Allgemein"
        Me.btn_Allgemein.OptionGroup = "Einstell"
        Me.btn_Allgemein.Text = "Allgemein"
        '
        'btn_Darstellung
        '
        Me.btn_Darstellung.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Darstellung.Image = My.Resources.Resources.Opt_Darstellung_24
        Me.btn_Darstellung.Name = "btn_Darstellung"
        Me.btn_Darstellung.OptionGroup = "Einstell"
        Me.btn_Darstellung.Text = "Darstellung"
        '
        'btn_Archivieren
        '
        Me.btn_Archivieren.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Archivieren.Image = My.Resources.Resources.Opt_Archivieren_24
        Me.btn_Archivieren.Name = "btn_Archivieren"
        Me.btn_Archivieren.OptionGroup = "Einstell"
        Me.btn_Archivieren.Text = "Archivieren"
        '
        'btn_Datenbank
        '
        Me.btn_Datenbank.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Datenbank.Image = My.Resources.Resources.Opt_Datenbank_24
        Me.btn_Datenbank.Name = "btn_Datenbank"
        Me.btn_Datenbank.OptionGroup = "Einstell"
        Me.btn_Datenbank.Text = "Datenbank"
        '
        'btn_Erweitert
        '
        Me.btn_Erweitert.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Erweitert.Image = My.Resources.Resources.Opt_Erweitert_24
        Me.btn_Erweitert.Name = "btn_Erweitert"
        Me.btn_Erweitert.OptionGroup = "Einstell"
        Me.btn_Erweitert.Text = "Erweitert"
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.BeginGroup = True
        Me.btn_Hilfe.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Text = "Hilfe..."
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.Controls.Add(Me.TabControlPanel5)
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Controls.Add(Me.TabControlPanel6)
        Me.TabControl1.Location = New System.Drawing.Point(180, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(664, 508)
        Me.TabControl1.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Tabs.Add(Me.Tab_Allgemein)
        Me.TabControl1.Tabs.Add(Me.Tab_Darstellung)
        Me.TabControl1.Tabs.Add(Me.Tab_Datenbank)
        Me.TabControl1.Tabs.Add(Me.Tab_Erweitert)
        Me.TabControl1.Tabs.Add(Me.Tab_Archivieren2)
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.btn_DB_Optimierung)
        Me.TabControlPanel4.Controls.Add(Me.PanelWirdVerschoben)
        Me.TabControlPanel4.Controls.Add(Me.btn_AndereDB)
        Me.TabControlPanel4.Controls.Add(Me.btn_DBVerschieben)
        Me.TabControlPanel4.Controls.Add(Me.txt_DBOrdner)
        Me.TabControlPanel4.Controls.Add(Me.LabelX23)
        Me.TabControlPanel4.Controls.Add(Me.PanelAdminNeeded2)
        Me.TabControlPanel4.Controls.Add(Me.Panel4)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(664, 482)
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = -90
        Me.TabControlPanel4.TabIndex = 4
        Me.TabControlPanel4.TabItem = Me.Tab_Datenbank
        '
        'btn_DB_Optimierung
        '
        Me.btn_DB_Optimierung.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_DB_Optimierung.AntiAlias = True
        Me.btn_DB_Optimierung.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_DB_Optimierung.Enabled = False
        Me.btn_DB_Optimierung.FocusCuesEnabled = False
        Me.btn_DB_Optimierung.Location = New System.Drawing.Point(397, 185)
        Me.btn_DB_Optimierung.Name = "btn_DB_Optimierung"
        Me.btn_DB_Optimierung.Size = New System.Drawing.Size(240, 32)
        Me.btn_DB_Optimierung.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_DB_Optimierung.TabIndex = 20
        Me.btn_DB_Optimierung.Text = "Datenbank optimieren..."
        '
        'PanelWirdVerschoben
        '
        Me.PanelWirdVerschoben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWirdVerschoben.Controls.Add(Me.ProgressBar1)
        Me.PanelWirdVerschoben.Controls.Add(Me.PictureBox7)
        Me.PanelWirdVerschoben.Controls.Add(Me.lbl_MainInfo)
        Me.PanelWirdVerschoben.Controls.Add(Me.LabelX24)
        Me.PanelWirdVerschoben.Location = New System.Drawing.Point(20, 236)
        Me.PanelWirdVerschoben.Name = "PanelWirdVerschoben"
        Me.PanelWirdVerschoben.Size = New System.Drawing.Size(620, 124)
        Me.PanelWirdVerschoben.TabIndex = 19
        Me.PanelWirdVerschoben.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.ProgressBar1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBar1.BackgroundStyle.BorderBottomWidth = 1
        Me.ProgressBar1.BackgroundStyle.BorderColor = System.Drawing.Color.Gainsboro
        Me.ProgressBar1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBar1.BackgroundStyle.BorderLeftWidth = 1
        Me.ProgressBar1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBar1.BackgroundStyle.BorderRightWidth = 1
        Me.ProgressBar1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBar1.BackgroundStyle.BorderTopWidth = 1
        Me.ProgressBar1.BackgroundStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBar1.ChunkColor = System.Drawing.Color.DarkOrange
        Me.ProgressBar1.ChunkColor2 = System.Drawing.Color.Orange
        Me.ProgressBar1.ChunkGradientAngle = 270
        Me.ProgressBar1.FocusCuesEnabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(44, 76)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(560, 24)
        Me.ProgressBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ProgressBar1.TabIndex = 12
        Me.ProgressBar1.Value = 50
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = My.Resources.Resources.anim_Warten
        Me.PictureBox7.Location = New System.Drawing.Point(8, 36)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'lbl_MainInfo
        '
        Me.lbl_MainInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_MainInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MainInfo.Location = New System.Drawing.Point(44, 40)
        Me.lbl_MainInfo.Name = "lbl_MainInfo"
        Me.lbl_MainInfo.Size = New System.Drawing.Size(568, 24)
        Me.lbl_MainInfo.TabIndex = 7
        Me.lbl_MainInfo.Text = "Haben Sie einen Moment Geduld, der Datenbank-Ordner wird verschoben..."
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelX24.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelX24.Location = New System.Drawing.Point(0, 0)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.PaddingLeft = 8
        Me.LabelX24.Size = New System.Drawing.Size(618, 24)
        Me.LabelX24.TabIndex = 0
        Me.LabelX24.Text = "Datenbank wird verschoben..."
        '
        'btn_AndereDB
        '
        Me.btn_AndereDB.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_AndereDB.AntiAlias = True
        Me.btn_AndereDB.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_AndereDB.Enabled = False
        Me.btn_AndereDB.FocusCuesEnabled = False
        Me.btn_AndereDB.Location = New System.Drawing.Point(396, 144)
        Me.btn_AndereDB.Name = "btn_AndereDB"
        Me.btn_AndereDB.Size = New System.Drawing.Size(240, 32)
        Me.btn_AndereDB.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_AndereDB.TabIndex = 18
        Me.btn_AndereDB.Text = "Auf eine andere Datenbank verweisen..."
        '
        'btn_DBVerschieben
        '
        Me.btn_DBVerschieben.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_DBVerschieben.AntiAlias = True
        Me.btn_DBVerschieben.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_DBVerschieben.Enabled = False
        Me.btn_DBVerschieben.FocusCuesEnabled = False
        Me.btn_DBVerschieben.Location = New System.Drawing.Point(396, 104)
        Me.btn_DBVerschieben.Name = "btn_DBVerschieben"
        Me.btn_DBVerschieben.Size = New System.Drawing.Size(240, 32)
        Me.btn_DBVerschieben.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_DBVerschieben.TabIndex = 17
        Me.btn_DBVerschieben.Text = "Datenbank-Ordner verschieben..."
        '
        'txt_DBOrdner
        '
        Me.txt_DBOrdner.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.txt_DBOrdner.Border.Class = "TextBoxBorder"
        Me.txt_DBOrdner.ForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_DBOrdner.Location = New System.Drawing.Point(124, 72)
        Me.txt_DBOrdner.Name = "txt_DBOrdner"
        Me.txt_DBOrdner.ReadOnly = True
        Me.txt_DBOrdner.Size = New System.Drawing.Size(528, 23)
        Me.txt_DBOrdner.TabIndex = 16
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.Location = New System.Drawing.Point(12, 72)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(108, 23)
        Me.LabelX23.TabIndex = 15
        Me.LabelX23.Text = "Datenbank-Ordner:"
        '
        'PanelAdminNeeded2
        '
        Me.PanelAdminNeeded2.BackColor = System.Drawing.Color.Gold
        Me.PanelAdminNeeded2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdminNeeded2.Controls.Add(Me.PictureBox6)
        Me.PanelAdminNeeded2.Controls.Add(Me.LabelX21)
        Me.PanelAdminNeeded2.Controls.Add(Me.LabelX22)
        Me.PanelAdminNeeded2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelAdminNeeded2.Location = New System.Drawing.Point(1, 447)
        Me.PanelAdminNeeded2.Name = "PanelAdminNeeded2"
        Me.PanelAdminNeeded2.Size = New System.Drawing.Size(662, 34)
        Me.PanelAdminNeeded2.TabIndex = 14
        Me.PanelAdminNeeded2.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.UAC_Shield_24
        Me.PictureBox6.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 2
        Me.PictureBox6.TabStop = False
        '
        'LabelX21
        '
        Me.LabelX21.ForeColor = System.Drawing.Color.Black
        Me.LabelX21.Location = New System.Drawing.Point(52, 8)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(444, 20)
        Me.LabelX21.TabIndex = 1
        Me.LabelX21.Text = "Für diese Einstellungen sind <b>Windows-Administratoren Rechte</b> erforderlich!"
        Me.LabelX21.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX22
        '
        Me.LabelX22.Location = New System.Drawing.Point(32, 8)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(20, 20)
        Me.LabelX22.TabIndex = 0
        Me.LabelX22.Text = "(<font size='12' color='Red'><b>*</b></font>)"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.LabelX4)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(1, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(662, 43)
        Me.Panel4.TabIndex = 2
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(44, 8)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(368, 24)
        Me.LabelX4.TabIndex = 1
        Me.LabelX4.Text = "Datenbank"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.Opt_Datenbank_24
        Me.PictureBox4.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'Tab_Datenbank
        '
        Me.Tab_Datenbank.AttachedControl = Me.TabControlPanel4
        Me.Tab_Datenbank.Name = "Tab_Datenbank"
        Me.Tab_Datenbank.Text = "DB"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.cbo_Farbschema)
        Me.TabControlPanel2.Controls.Add(Me.LabelX16)
        Me.TabControlPanel2.Controls.Add(Me.LabelX15)
        Me.TabControlPanel2.Controls.Add(Me.LabelX14)
        Me.TabControlPanel2.Controls.Add(Me.LabelX13)
        Me.TabControlPanel2.Controls.Add(Me.LabelX12)
        Me.TabControlPanel2.Controls.Add(Me.cbo_FarbeSystem)
        Me.TabControlPanel2.Controls.Add(Me.cbo_FarbeHidden)
        Me.TabControlPanel2.Controls.Add(Me.cbo_FarbeEncrypted)
        Me.TabControlPanel2.Controls.Add(Me.cbo_FarbeCompressed)
        Me.TabControlPanel2.Controls.Add(Me.Panel2)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(664, 482)
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = -90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.Tab_Darstellung
        '
        'cbo_Farbschema
        '
        Me.cbo_Farbschema.DisplayMember = "Text"
        Me.cbo_Farbschema.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_Farbschema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Farbschema.FocusCuesEnabled = False
        Me.cbo_Farbschema.FormattingEnabled = True
        Me.cbo_Farbschema.ItemHeight = 17
        Me.cbo_Farbschema.Location = New System.Drawing.Point(168, 68)
        Me.cbo_Farbschema.Name = "cbo_Farbschema"
        Me.cbo_Farbschema.Size = New System.Drawing.Size(232, 23)
        Me.cbo_Farbschema.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_Farbschema.TabIndex = 12
        Me.cbo_Farbschema.Visible = False
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.ForeColor = System.Drawing.Color.Black
        Me.LabelX16.Location = New System.Drawing.Point(60, 68)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(96, 23)
        Me.LabelX16.TabIndex = 11
        Me.LabelX16.Text = "Farbschema:"
        Me.LabelX16.Visible = False
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.Location = New System.Drawing.Point(60, 272)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(296, 23)
        Me.LabelX15.TabIndex = 10
        Me.LabelX15.Text = "Textfarbe für <b>System</b> Dateien und Ordner:"
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.Location = New System.Drawing.Point(60, 236)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(296, 23)
        Me.LabelX14.TabIndex = 9
        Me.LabelX14.Text = "Textfarbe für <b>versteckte</b> Dateien und Ordner:"
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.Location = New System.Drawing.Point(60, 200)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(296, 23)
        Me.LabelX13.TabIndex = 8
        Me.LabelX13.Text = "Textfarbe für <b>verschlüsselte</b> Dateien und Ordner:"
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.Location = New System.Drawing.Point(60, 164)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(296, 23)
        Me.LabelX12.TabIndex = 7
        Me.LabelX12.Text = "Textfarbe für <b>komprimierte</b> Dateien und Ordner:"
        '
        'cbo_FarbeSystem
        '
        Me.cbo_FarbeSystem.DisplayMember = "Text"
        Me.cbo_FarbeSystem.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_FarbeSystem.FormattingEnabled = True
        Me.cbo_FarbeSystem.ItemHeight = 17
        Me.cbo_FarbeSystem.Location = New System.Drawing.Point(364, 272)
        Me.cbo_FarbeSystem.Name = "cbo_FarbeSystem"
        Me.cbo_FarbeSystem.Size = New System.Drawing.Size(192, 23)
        Me.cbo_FarbeSystem.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_FarbeSystem.TabIndex = 6
        '
        'cbo_FarbeHidden
        '
        Me.cbo_FarbeHidden.DisplayMember = "Text"
        Me.cbo_FarbeHidden.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_FarbeHidden.FormattingEnabled = True
        Me.cbo_FarbeHidden.ItemHeight = 17
        Me.cbo_FarbeHidden.Location = New System.Drawing.Point(364, 236)
        Me.cbo_FarbeHidden.Name = "cbo_FarbeHidden"
        Me.cbo_FarbeHidden.Size = New System.Drawing.Size(192, 23)
        Me.cbo_FarbeHidden.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_FarbeHidden.TabIndex = 5
        '
        'cbo_FarbeEncrypted
        '
        Me.cbo_FarbeEncrypted.DisplayMember = "Text"
        Me.cbo_FarbeEncrypted.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_FarbeEncrypted.FormattingEnabled = True
        Me.cbo_FarbeEncrypted.ItemHeight = 17
        Me.cbo_FarbeEncrypted.Location = New System.Drawing.Point(364, 200)
        Me.cbo_FarbeEncrypted.Name = "cbo_FarbeEncrypted"
        Me.cbo_FarbeEncrypted.Size = New System.Drawing.Size(192, 23)
        Me.cbo_FarbeEncrypted.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_FarbeEncrypted.TabIndex = 4
        '
        'cbo_FarbeCompressed
        '
        Me.cbo_FarbeCompressed.DisplayMember = "Text"
        Me.cbo_FarbeCompressed.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_FarbeCompressed.FormattingEnabled = True
        Me.cbo_FarbeCompressed.ItemHeight = 17
        Me.cbo_FarbeCompressed.Location = New System.Drawing.Point(364, 164)
        Me.cbo_FarbeCompressed.Name = "cbo_FarbeCompressed"
        Me.cbo_FarbeCompressed.Size = New System.Drawing.Size(192, 23)
        Me.cbo_FarbeCompressed.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_FarbeCompressed.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(662, 43)
        Me.Panel2.TabIndex = 2
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(44, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(368, 24)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "Darstellung"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.Opt_Darstellung_24
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Tab_Darstellung
        '
        Me.Tab_Darstellung.AttachedControl = Me.TabControlPanel2
        Me.Tab_Darstellung.Name = "Tab_Darstellung"
        Me.Tab_Darstellung.Text = "Darst"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.btn_LizAendern)
        Me.TabControlPanel1.Controls.Add(Me.chk_DisableTooltipps)
        Me.TabControlPanel1.Controls.Add(Me.Panel6)
        Me.TabControlPanel1.Controls.Add(Me.chk_WarnungGefDateitypen)
        Me.TabControlPanel1.Controls.Add(Me.btn_ClearAutoCompletes)
        Me.TabControlPanel1.Controls.Add(Me.chk_PreviewDoppelklick)
        Me.TabControlPanel1.Controls.Add(Me.Panel1)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(664, 482)
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = -90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.Tab_Allgemein
        '
        'btn_LizAendern
        '
        Me.btn_LizAendern.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_LizAendern.AntiAlias = True
        Me.btn_LizAendern.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_LizAendern.FocusCuesEnabled = False
        Me.btn_LizAendern.Image = My.Resources.Resources.LizenzSchluessel_32
        Me.btn_LizAendern.Location = New System.Drawing.Point(112, 300)
        Me.btn_LizAendern.Name = "btn_LizAendern"
        Me.btn_LizAendern.Size = New System.Drawing.Size(308, 36)
        Me.btn_LizAendern.TabIndex = 10
        Me.btn_LizAendern.Text = "Neuen Lizenzcode eingeben/ändern..."
        '
        'chk_DisableTooltipps
        '
        Me.chk_DisableTooltipps.BackColor = System.Drawing.Color.Transparent
        Me.chk_DisableTooltipps.FocusCuesEnabled = False
        Me.chk_DisableTooltipps.Location = New System.Drawing.Point(40, 164)
        Me.chk_DisableTooltipps.Name = "chk_DisableTooltipps"
        Me.chk_DisableTooltipps.Size = New System.Drawing.Size(184, 24)
        Me.chk_DisableTooltipps.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_DisableTooltipps.TabIndex = 9
        Me.chk_DisableTooltipps.Text = "Tooltipps ausschalten"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.chk_Suchopt_OpenFile)
        Me.Panel6.Controls.Add(Me.chk_Suchopt_ShowFile)
        Me.Panel6.Controls.Add(Me.LabelX27)
        Me.Panel6.Location = New System.Drawing.Point(40, 56)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(568, 60)
        Me.Panel6.TabIndex = 8
        '
        'chk_Suchopt_OpenFile
        '
        Me.chk_Suchopt_OpenFile.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchopt_OpenFile.FocusCuesEnabled = False
        Me.chk_Suchopt_OpenFile.Location = New System.Drawing.Point(264, 32)
        Me.chk_Suchopt_OpenFile.Name = "chk_Suchopt_OpenFile"
        Me.chk_Suchopt_OpenFile.Size = New System.Drawing.Size(288, 20)
        Me.chk_Suchopt_OpenFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Suchopt_OpenFile.TabIndex = 1
        Me.chk_Suchopt_OpenFile.Text = "... öffnet, bzw. startet diese Datei."
        '
        'chk_Suchopt_ShowFile
        '
        Me.chk_Suchopt_ShowFile.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchopt_ShowFile.FocusCuesEnabled = False
        Me.chk_Suchopt_ShowFile.Location = New System.Drawing.Point(264, 8)
        Me.chk_Suchopt_ShowFile.Name = "chk_Suchopt_ShowFile"
        Me.chk_Suchopt_ShowFile.Size = New System.Drawing.Size(288, 20)
        Me.chk_Suchopt_ShowFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Suchopt_ShowFile.TabIndex = 0
        Me.chk_Suchopt_ShowFile.Text = "... wechselt zu dieser Datei in der Ordnerstruktur."
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        Me.LabelX27.Location = New System.Drawing.Point(4, 4)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(256, 24)
        Me.LabelX27.TabIndex = 7
        Me.LabelX27.Text = "Doppelklick auf eine Datei im Suchergebniss..."
        '
        'chk_WarnungGefDateitypen
        '
        Me.chk_WarnungGefDateitypen.BackColor = System.Drawing.Color.Transparent
        Me.chk_WarnungGefDateitypen.FocusCuesEnabled = False
        Me.chk_WarnungGefDateitypen.Location = New System.Drawing.Point(40, 136)
        Me.chk_WarnungGefDateitypen.Name = "chk_WarnungGefDateitypen"
        Me.chk_WarnungGefDateitypen.Size = New System.Drawing.Size(348, 24)
        Me.chk_WarnungGefDateitypen.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_WarnungGefDateitypen.TabIndex = 6
        Me.chk_WarnungGefDateitypen.Text = "Vor dem öffnen potentiell gefählicher Dateitypen warnen."
        '
        'btn_ClearAutoCompletes
        '
        Me.btn_ClearAutoCompletes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ClearAutoCompletes.AntiAlias = True
        Me.btn_ClearAutoCompletes.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ClearAutoCompletes.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_ClearAutoCompletes.FocusCuesEnabled = False
        Me.btn_ClearAutoCompletes.Image = My.Resources.Resources.Loeschen_24
        Me.btn_ClearAutoCompletes.Location = New System.Drawing.Point(112, 252)
        Me.btn_ClearAutoCompletes.Name = "btn_ClearAutoCompletes"
        Me.btn_ClearAutoCompletes.Size = New System.Drawing.Size(308, 36)
        Me.btn_ClearAutoCompletes.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_ClearAutoCompletes.TabIndex = 5
        Me.btn_ClearAutoCompletes.Text = "Autovervollständigen Listen löschen (Suchen)"
        '
        'chk_PreviewDoppelklick
        '
        Me.chk_PreviewDoppelklick.BackColor = System.Drawing.Color.Transparent
        Me.chk_PreviewDoppelklick.FocusCuesEnabled = False
        Me.chk_PreviewDoppelklick.Location = New System.Drawing.Point(28, 452)
        Me.chk_PreviewDoppelklick.Name = "chk_PreviewDoppelklick"
        Me.chk_PreviewDoppelklick.Size = New System.Drawing.Size(500, 24)
        Me.chk_PreviewDoppelklick.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_PreviewDoppelklick.TabIndex = 4
        Me.chk_PreviewDoppelklick.Text = "Gespeicherte Datei-Vorschauen erst bei einem Doppelklick öffnen"
        Me.chk_PreviewDoppelklick.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 43)
        Me.Panel1.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(44, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(368, 24)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Allgemein"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Opt_Allgemein_24
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Tab_Allgemein
        '
        Me.Tab_Allgemein.AttachedControl = Me.TabControlPanel1
        Me.Tab_Allgemein.Name = "Tab_Allgemein"
        Me.Tab_Allgemein.Text = "Allg"
        '
        'TabControlPanel6
        '
        '
        '
        '
        Me.TabControlPanel6.CanvasColor = System.Drawing.Color.WhiteSmoke
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_AudioCD)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_ID3)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_Bilder)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_PDF)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_TextDateien)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_WordExcel)
        Me.TabControlPanel6.Controls.Add(Me.ExpandablePanel_Allgemein)
        Me.TabControlPanel6.Controls.Add(Me.Panel7)
        Me.TabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel6.Size = New System.Drawing.Size(664, 482)
        Me.TabControlPanel6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel6.Style.GradientAngle = -90
        Me.TabControlPanel6.TabIndex = 6
        Me.TabControlPanel6.TabItem = Me.Tab_Archivieren2
        '
        'ExpandablePanel_AudioCD
        '
        '
        '
        '
        Me.ExpandablePanel_AudioCD.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_AudioCD.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_AudioCD.Controls.Add(Me.chk_AudioCD_Freedb)
        Me.ExpandablePanel_AudioCD.Controls.Add(Me.chk_AudioCD_CDText)
        Me.ExpandablePanel_AudioCD.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_AudioCD.Expanded = False
        Me.ExpandablePanel_AudioCD.ExpandedBounds = New System.Drawing.Rectangle(1, 200, 662, 80)
        Me.ExpandablePanel_AudioCD.ExpandOnTitleClick = True
        Me.ExpandablePanel_AudioCD.Location = New System.Drawing.Point(1, 200)
        Me.ExpandablePanel_AudioCD.Name = "ExpandablePanel_AudioCD"
        Me.ExpandablePanel_AudioCD.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_AudioCD.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_AudioCD.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_AudioCD.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_AudioCD.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_AudioCD.Style.GradientAngle = 90
        Me.ExpandablePanel_AudioCD.TabIndex = 30
        Me.ExpandablePanel_AudioCD.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_AudioCD.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_AudioCD.TitleStyle.BackgroundImage = My.Resources.Resources.DR_AudioCD_16
        Me.ExpandablePanel_AudioCD.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_AudioCD.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_AudioCD.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_AudioCD.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_AudioCD.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_AudioCD.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_AudioCD.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_AudioCD.TitleText = "Audio-CDs"
        '
        'chk_AudioCD_Freedb
        '
        Me.chk_AudioCD_Freedb.BackColor = System.Drawing.Color.Transparent
        Me.chk_AudioCD_Freedb.FocusCuesEnabled = False
        Me.chk_AudioCD_Freedb.Location = New System.Drawing.Point(8, 32)
        Me.chk_AudioCD_Freedb.Name = "chk_AudioCD_Freedb"
        Me.chk_AudioCD_Freedb.Size = New System.Drawing.Size(368, 17)
        Me.chk_AudioCD_Freedb.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_AudioCD_Freedb.TabIndex = 4
        Me.chk_AudioCD_Freedb.Text = "Für Audio CD's die Internet-Datenbank abfragen"
        Me.chk_AudioCD_Freedb.TextColor = System.Drawing.Color.Black
        '
        'chk_AudioCD_CDText
        '
        Me.chk_AudioCD_CDText.BackColor = System.Drawing.Color.Transparent
        Me.chk_AudioCD_CDText.FocusCuesEnabled = False
        Me.chk_AudioCD_CDText.Location = New System.Drawing.Point(8, 56)
        Me.chk_AudioCD_CDText.Name = "chk_AudioCD_CDText"
        Me.chk_AudioCD_CDText.Size = New System.Drawing.Size(356, 17)
        Me.chk_AudioCD_CDText.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_AudioCD_CDText.TabIndex = 5
        Me.chk_AudioCD_CDText.Text = "Von Audio CD's den CD-Text lesen (wenn möglich)"
        Me.chk_AudioCD_CDText.TextColor = System.Drawing.Color.Black
        '
        'ExpandablePanel_ID3
        '
        '
        '
        '
        Me.ExpandablePanel_ID3.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_ID3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_ID3.Controls.Add(Me.chk_Archivieren_ID3Tag)
        Me.ExpandablePanel_ID3.Controls.Add(Me.LabelX30)
        Me.ExpandablePanel_ID3.Controls.Add(Me.Num_Archivieren_minID3)
        Me.ExpandablePanel_ID3.Controls.Add(Me.LabelX31)
        Me.ExpandablePanel_ID3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_ID3.Expanded = False
        Me.ExpandablePanel_ID3.ExpandedBounds = New System.Drawing.Rectangle(1, 174, 662, 92)
        Me.ExpandablePanel_ID3.ExpandOnTitleClick = True
        Me.ExpandablePanel_ID3.Location = New System.Drawing.Point(1, 174)
        Me.ExpandablePanel_ID3.Name = "ExpandablePanel_ID3"
        Me.ExpandablePanel_ID3.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_ID3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_ID3.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_ID3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_ID3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_ID3.Style.GradientAngle = 90
        Me.ExpandablePanel_ID3.TabIndex = 36
        Me.ExpandablePanel_ID3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_ID3.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_ID3.TitleStyle.BackgroundImage = My.Resources.Resources.Mediaplayer_16
        Me.ExpandablePanel_ID3.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_ID3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_ID3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_ID3.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_ID3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_ID3.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_ID3.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_ID3.TitleText = "Musik Dateien"
        '
        'chk_Archivieren_ID3Tag
        '
        Me.chk_Archivieren_ID3Tag.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_ID3Tag.FocusCuesEnabled = False
        Me.chk_Archivieren_ID3Tag.Location = New System.Drawing.Point(8, 32)
        Me.chk_Archivieren_ID3Tag.Name = "chk_Archivieren_ID3Tag"
        Me.chk_Archivieren_ID3Tag.Size = New System.Drawing.Size(368, 17)
        Me.chk_Archivieren_ID3Tag.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_ID3Tag.TabIndex = 18
        Me.chk_Archivieren_ID3Tag.Text = "ID3-Tags von Musikdateien auslesen (mp3, wma, ogg, flac, ...)"
        Me.chk_Archivieren_ID3Tag.TextColor = System.Drawing.Color.Black
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        Me.LabelX30.ForeColor = System.Drawing.Color.Black
        Me.LabelX30.Location = New System.Drawing.Point(28, 60)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(340, 20)
        Me.LabelX30.TabIndex = 35
        Me.LabelX30.Text = "Keine ID3-Tags von Musik-Dateien lesen die kleiner sind als"
        '
        'Num_Archivieren_minID3
        '
        '
        '
        '
        Me.Num_Archivieren_minID3.AllowEmptyState = False
        Me.Num_Archivieren_minID3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minID3.DisplayFormat = "###,###"
        Me.Num_Archivieren_minID3.Location = New System.Drawing.Point(432, 60)
        Me.Num_Archivieren_minID3.MaxValue = 999
        Me.Num_Archivieren_minID3.MinValue = 1
        Me.Num_Archivieren_minID3.Name = "Num_Archivieren_minID3"
        Me.Num_Archivieren_minID3.ShowUpDown = True
        Me.Num_Archivieren_minID3.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minID3.TabIndex = 33
        Me.Num_Archivieren_minID3.Value = 50
        '
        'LabelX31
        '
        Me.LabelX31.BackColor = System.Drawing.Color.Transparent
        Me.LabelX31.ForeColor = System.Drawing.Color.Black
        Me.LabelX31.Location = New System.Drawing.Point(528, 60)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(75, 23)
        Me.LabelX31.TabIndex = 34
        Me.LabelX31.Text = "kByte"
        '
        'ExpandablePanel_Bilder
        '
        '
        '
        '
        Me.ExpandablePanel_Bilder.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_Bilder.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_Bilder.Controls.Add(Me.chk_Archivieren_PIC)
        Me.ExpandablePanel_Bilder.Controls.Add(Me.Num_Archivieren_PIC)
        Me.ExpandablePanel_Bilder.Controls.Add(Me.LabelX9)
        Me.ExpandablePanel_Bilder.Controls.Add(Me.Num_Archivieren_minBild)
        Me.ExpandablePanel_Bilder.Controls.Add(Me.LabelX28)
        Me.ExpandablePanel_Bilder.Controls.Add(Me.LabelX29)
        Me.ExpandablePanel_Bilder.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_Bilder.Expanded = False
        Me.ExpandablePanel_Bilder.ExpandedBounds = New System.Drawing.Rectangle(1, 148, 662, 92)
        Me.ExpandablePanel_Bilder.ExpandOnTitleClick = True
        Me.ExpandablePanel_Bilder.Location = New System.Drawing.Point(1, 148)
        Me.ExpandablePanel_Bilder.Name = "ExpandablePanel_Bilder"
        Me.ExpandablePanel_Bilder.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_Bilder.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_Bilder.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_Bilder.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_Bilder.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_Bilder.Style.GradientAngle = 90
        Me.ExpandablePanel_Bilder.TabIndex = 36
        Me.ExpandablePanel_Bilder.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_Bilder.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_Bilder.TitleStyle.BackgroundImage = My.Resources.Resources.Bild_16
        Me.ExpandablePanel_Bilder.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_Bilder.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_Bilder.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_Bilder.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_Bilder.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_Bilder.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_Bilder.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_Bilder.TitleText = "Bilder"
        '
        'chk_Archivieren_PIC
        '
        Me.chk_Archivieren_PIC.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_PIC.FocusCuesEnabled = False
        Me.chk_Archivieren_PIC.Location = New System.Drawing.Point(8, 32)
        Me.chk_Archivieren_PIC.Name = "chk_Archivieren_PIC"
        Me.chk_Archivieren_PIC.Size = New System.Drawing.Size(332, 24)
        Me.chk_Archivieren_PIC.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_PIC.TabIndex = 15
        Me.chk_Archivieren_PIC.Text = "Vorschauen von Bildern speichern, maximale Größe:"
        Me.chk_Archivieren_PIC.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_PIC
        '
        '
        '
        '
        Me.Num_Archivieren_PIC.AllowEmptyState = False
        Me.Num_Archivieren_PIC.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_PIC.DisplayFormat = "###,###"
        Me.Num_Archivieren_PIC.Location = New System.Drawing.Point(400, 33)
        Me.Num_Archivieren_PIC.MaxValue = 250
        Me.Num_Archivieren_PIC.MinValue = 50
        Me.Num_Archivieren_PIC.Name = "Num_Archivieren_PIC"
        Me.Num_Archivieren_PIC.ShowUpDown = True
        Me.Num_Archivieren_PIC.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_PIC.TabIndex = 16
        Me.Num_Archivieren_PIC.Value = 50
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(496, 33)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(75, 23)
        Me.LabelX9.TabIndex = 17
        Me.LabelX9.Text = "Pixel"
        '
        'Num_Archivieren_minBild
        '
        '
        '
        '
        Me.Num_Archivieren_minBild.AllowEmptyState = False
        Me.Num_Archivieren_minBild.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minBild.DisplayFormat = "###,###"
        Me.Num_Archivieren_minBild.Location = New System.Drawing.Point(432, 60)
        Me.Num_Archivieren_minBild.MaxValue = 999
        Me.Num_Archivieren_minBild.MinValue = 1
        Me.Num_Archivieren_minBild.Name = "Num_Archivieren_minBild"
        Me.Num_Archivieren_minBild.ShowUpDown = True
        Me.Num_Archivieren_minBild.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minBild.TabIndex = 30
        Me.Num_Archivieren_minBild.Value = 50
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        Me.LabelX28.ForeColor = System.Drawing.Color.Black
        Me.LabelX28.Location = New System.Drawing.Point(28, 60)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(396, 20)
        Me.LabelX28.TabIndex = 32
        Me.LabelX28.Text = "Keine Vorschauen von Bildern erstellen die kleiner sind als"
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        Me.LabelX29.ForeColor = System.Drawing.Color.Black
        Me.LabelX29.Location = New System.Drawing.Point(528, 60)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(75, 23)
        Me.LabelX29.TabIndex = 31
        Me.LabelX29.Text = "kByte"
        '
        'ExpandablePanel_PDF
        '
        '
        '
        '
        Me.ExpandablePanel_PDF.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_PDF.Controls.Add(Me.LabelX39)
        Me.ExpandablePanel_PDF.Controls.Add(Me.LabelX40)
        Me.ExpandablePanel_PDF.Controls.Add(Me.Num_Archivieren_minPDF)
        Me.ExpandablePanel_PDF.Controls.Add(Me.chk_Archivieren_PDF)
        Me.ExpandablePanel_PDF.Controls.Add(Me.Num_Archivieren_PDF)
        Me.ExpandablePanel_PDF.Controls.Add(Me.LabelX11)
        Me.ExpandablePanel_PDF.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_PDF.Expanded = False
        Me.ExpandablePanel_PDF.ExpandedBounds = New System.Drawing.Rectangle(1, 122, 662, 94)
        Me.ExpandablePanel_PDF.ExpandOnTitleClick = True
        Me.ExpandablePanel_PDF.Location = New System.Drawing.Point(1, 122)
        Me.ExpandablePanel_PDF.Name = "ExpandablePanel_PDF"
        Me.ExpandablePanel_PDF.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_PDF.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_PDF.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_PDF.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_PDF.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_PDF.Style.GradientAngle = 90
        Me.ExpandablePanel_PDF.TabIndex = 36
        Me.ExpandablePanel_PDF.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_PDF.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_PDF.TitleStyle.BackgroundImage = My.Resources.Resources.AdobeReader_16
        Me.ExpandablePanel_PDF.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_PDF.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_PDF.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_PDF.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_PDF.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_PDF.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_PDF.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_PDF.TitleText = "Adobe PDF Dateien"
        '
        'LabelX39
        '
        Me.LabelX39.BackColor = System.Drawing.Color.Transparent
        Me.LabelX39.ForeColor = System.Drawing.Color.Black
        Me.LabelX39.Location = New System.Drawing.Point(28, 60)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(396, 20)
        Me.LabelX39.TabIndex = 41
        Me.LabelX39.Text = "Keine Vorschauen von Dateien erstellen die kleiner sind als"
        '
        'LabelX40
        '
        Me.LabelX40.BackColor = System.Drawing.Color.Transparent
        Me.LabelX40.ForeColor = System.Drawing.Color.Black
        Me.LabelX40.Location = New System.Drawing.Point(528, 60)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(75, 23)
        Me.LabelX40.TabIndex = 40
        Me.LabelX40.Text = "kByte"
        '
        'Num_Archivieren_minPDF
        '
        '
        '
        '
        Me.Num_Archivieren_minPDF.AllowEmptyState = False
        Me.Num_Archivieren_minPDF.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minPDF.DisplayFormat = "###,###"
        Me.Num_Archivieren_minPDF.Location = New System.Drawing.Point(432, 60)
        Me.Num_Archivieren_minPDF.MaxValue = 999
        Me.Num_Archivieren_minPDF.MinValue = 3
        Me.Num_Archivieren_minPDF.Name = "Num_Archivieren_minPDF"
        Me.Num_Archivieren_minPDF.ShowUpDown = True
        Me.Num_Archivieren_minPDF.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minPDF.TabIndex = 39
        Me.Num_Archivieren_minPDF.Value = 50
        '
        'chk_Archivieren_PDF
        '
        Me.chk_Archivieren_PDF.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_PDF.FocusCuesEnabled = False
        Me.chk_Archivieren_PDF.Location = New System.Drawing.Point(8, 32)
        Me.chk_Archivieren_PDF.Name = "chk_Archivieren_PDF"
        Me.chk_Archivieren_PDF.Size = New System.Drawing.Size(384, 24)
        Me.chk_Archivieren_PDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_PDF.TabIndex = 24
        Me.chk_Archivieren_PDF.Text = "Textinformationen aus PDF Dateien auslesen bis zu einer Länge von"
        Me.chk_Archivieren_PDF.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_PDF
        '
        '
        '
        '
        Me.Num_Archivieren_PDF.AllowEmptyState = False
        Me.Num_Archivieren_PDF.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_PDF.DisplayFormat = "###,###"
        Me.Num_Archivieren_PDF.Location = New System.Drawing.Point(400, 33)
        Me.Num_Archivieren_PDF.MaxValue = 500000
        Me.Num_Archivieren_PDF.MinValue = 50
        Me.Num_Archivieren_PDF.Name = "Num_Archivieren_PDF"
        Me.Num_Archivieren_PDF.ShowUpDown = True
        Me.Num_Archivieren_PDF.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_PDF.TabIndex = 25
        Me.Num_Archivieren_PDF.Value = 50
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(496, 33)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(75, 23)
        Me.LabelX11.TabIndex = 26
        Me.LabelX11.Text = "Zeichen"
        '
        'ExpandablePanel_TextDateien
        '
        '
        '
        '
        Me.ExpandablePanel_TextDateien.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_TextDateien.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.LabelX37)
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.LabelX38)
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.Num_Archivieren_minTXT)
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.chk_Archivieren_TXT)
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.Num_Archivieren_TXT)
        Me.ExpandablePanel_TextDateien.Controls.Add(Me.LabelX6)
        Me.ExpandablePanel_TextDateien.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_TextDateien.Expanded = False
        Me.ExpandablePanel_TextDateien.ExpandedBounds = New System.Drawing.Rectangle(1, 96, 662, 92)
        Me.ExpandablePanel_TextDateien.ExpandOnTitleClick = True
        Me.ExpandablePanel_TextDateien.Location = New System.Drawing.Point(1, 96)
        Me.ExpandablePanel_TextDateien.Name = "ExpandablePanel_TextDateien"
        Me.ExpandablePanel_TextDateien.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_TextDateien.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_TextDateien.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_TextDateien.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_TextDateien.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_TextDateien.Style.GradientAngle = 90
        Me.ExpandablePanel_TextDateien.TabIndex = 36
        Me.ExpandablePanel_TextDateien.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_TextDateien.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_TextDateien.TitleStyle.BackgroundImage = My.Resources.Resources.Text_16
        Me.ExpandablePanel_TextDateien.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_TextDateien.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_TextDateien.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_TextDateien.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_TextDateien.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_TextDateien.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_TextDateien.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_TextDateien.TitleText = "Text Dateien"
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.Transparent
        Me.LabelX37.ForeColor = System.Drawing.Color.Black
        Me.LabelX37.Location = New System.Drawing.Point(28, 60)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(396, 20)
        Me.LabelX37.TabIndex = 38
        Me.LabelX37.Text = "Keine Vorschauen von Dateien erstellen die kleiner sind als"
        '
        'LabelX38
        '
        Me.LabelX38.BackColor = System.Drawing.Color.Transparent
        Me.LabelX38.ForeColor = System.Drawing.Color.Black
        Me.LabelX38.Location = New System.Drawing.Point(528, 60)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(75, 23)
        Me.LabelX38.TabIndex = 37
        Me.LabelX38.Text = "Byte"
        '
        'Num_Archivieren_minTXT
        '
        '
        '
        '
        Me.Num_Archivieren_minTXT.AllowEmptyState = False
        Me.Num_Archivieren_minTXT.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minTXT.DisplayFormat = "###,###"
        Me.Num_Archivieren_minTXT.Location = New System.Drawing.Point(432, 60)
        Me.Num_Archivieren_minTXT.MaxValue = 9999
        Me.Num_Archivieren_minTXT.MinValue = 50
        Me.Num_Archivieren_minTXT.Name = "Num_Archivieren_minTXT"
        Me.Num_Archivieren_minTXT.ShowUpDown = True
        Me.Num_Archivieren_minTXT.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minTXT.TabIndex = 36
        Me.Num_Archivieren_minTXT.Value = 50
        '
        'chk_Archivieren_TXT
        '
        Me.chk_Archivieren_TXT.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_TXT.FocusCuesEnabled = False
        Me.chk_Archivieren_TXT.Location = New System.Drawing.Point(8, 32)
        Me.chk_Archivieren_TXT.Name = "chk_Archivieren_TXT"
        Me.chk_Archivieren_TXT.Size = New System.Drawing.Size(316, 24)
        Me.chk_Archivieren_TXT.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_TXT.TabIndex = 6
        Me.chk_Archivieren_TXT.Text = "Textdateien auslesen bis zu einer Länge von"
        Me.chk_Archivieren_TXT.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_TXT
        '
        '
        '
        '
        Me.Num_Archivieren_TXT.AllowEmptyState = False
        Me.Num_Archivieren_TXT.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_TXT.DisplayFormat = "###,###"
        Me.Num_Archivieren_TXT.Location = New System.Drawing.Point(400, 33)
        Me.Num_Archivieren_TXT.MaxValue = 500000
        Me.Num_Archivieren_TXT.MinValue = 50
        Me.Num_Archivieren_TXT.Name = "Num_Archivieren_TXT"
        Me.Num_Archivieren_TXT.ShowUpDown = True
        Me.Num_Archivieren_TXT.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_TXT.TabIndex = 7
        Me.Num_Archivieren_TXT.Value = 50
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(496, 33)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(75, 23)
        Me.LabelX6.TabIndex = 8
        Me.LabelX6.Text = "Zeichen"
        '
        'ExpandablePanel_WordExcel
        '
        '
        '
        '
        Me.ExpandablePanel_WordExcel.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_WordExcel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX35)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX36)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.Num_Archivieren_minExcel)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX33)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX34)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.Num_Archivieren_minWord)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.chk_Archivieren_DOC)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.Num_Archivieren_DOC)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX7)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.chk_Archivieren_XLS)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.Num_Archivieren_XLS)
        Me.ExpandablePanel_WordExcel.Controls.Add(Me.LabelX8)
        Me.ExpandablePanel_WordExcel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_WordExcel.Expanded = False
        Me.ExpandablePanel_WordExcel.ExpandedBounds = New System.Drawing.Rectangle(1, 70, 662, 156)
        Me.ExpandablePanel_WordExcel.ExpandOnTitleClick = True
        Me.ExpandablePanel_WordExcel.Location = New System.Drawing.Point(1, 70)
        Me.ExpandablePanel_WordExcel.Name = "ExpandablePanel_WordExcel"
        Me.ExpandablePanel_WordExcel.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_WordExcel.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_WordExcel.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_WordExcel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_WordExcel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_WordExcel.Style.GradientAngle = 90
        Me.ExpandablePanel_WordExcel.TabIndex = 36
        Me.ExpandablePanel_WordExcel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_WordExcel.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_WordExcel.TitleStyle.BackgroundImage = My.Resources.Resources.Word_16
        Me.ExpandablePanel_WordExcel.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_WordExcel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_WordExcel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_WordExcel.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_WordExcel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_WordExcel.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_WordExcel.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_WordExcel.TitleText = "Microsoft Word und Excel Dateien"
        '
        'LabelX35
        '
        Me.LabelX35.BackColor = System.Drawing.Color.Transparent
        Me.LabelX35.ForeColor = System.Drawing.Color.Black
        Me.LabelX35.Location = New System.Drawing.Point(28, 120)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(396, 20)
        Me.LabelX35.TabIndex = 38
        Me.LabelX35.Text = "Keine Vorschauen von Dateien erstellen die kleiner sind als"
        '
        'LabelX36
        '
        Me.LabelX36.BackColor = System.Drawing.Color.Transparent
        Me.LabelX36.ForeColor = System.Drawing.Color.Black
        Me.LabelX36.Location = New System.Drawing.Point(528, 120)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(75, 23)
        Me.LabelX36.TabIndex = 37
        Me.LabelX36.Text = "kByte"
        '
        'Num_Archivieren_minExcel
        '
        '
        '
        '
        Me.Num_Archivieren_minExcel.AllowEmptyState = False
        Me.Num_Archivieren_minExcel.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minExcel.DisplayFormat = "###,###"
        Me.Num_Archivieren_minExcel.Location = New System.Drawing.Point(432, 120)
        Me.Num_Archivieren_minExcel.MaxValue = 999
        Me.Num_Archivieren_minExcel.MinValue = 3
        Me.Num_Archivieren_minExcel.Name = "Num_Archivieren_minExcel"
        Me.Num_Archivieren_minExcel.ShowUpDown = True
        Me.Num_Archivieren_minExcel.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minExcel.TabIndex = 36
        Me.Num_Archivieren_minExcel.Value = 50
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.Transparent
        Me.LabelX33.ForeColor = System.Drawing.Color.Black
        Me.LabelX33.Location = New System.Drawing.Point(28, 60)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(396, 20)
        Me.LabelX33.TabIndex = 35
        Me.LabelX33.Text = "Keine Vorschauen von Dateien erstellen die kleiner sind als"
        '
        'LabelX34
        '
        Me.LabelX34.BackColor = System.Drawing.Color.Transparent
        Me.LabelX34.ForeColor = System.Drawing.Color.Black
        Me.LabelX34.Location = New System.Drawing.Point(528, 60)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(75, 23)
        Me.LabelX34.TabIndex = 34
        Me.LabelX34.Text = "kByte"
        '
        'Num_Archivieren_minWord
        '
        '
        '
        '
        Me.Num_Archivieren_minWord.AllowEmptyState = False
        Me.Num_Archivieren_minWord.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_minWord.DisplayFormat = "###,###"
        Me.Num_Archivieren_minWord.Location = New System.Drawing.Point(432, 60)
        Me.Num_Archivieren_minWord.MaxValue = 999
        Me.Num_Archivieren_minWord.MinValue = 3
        Me.Num_Archivieren_minWord.Name = "Num_Archivieren_minWord"
        Me.Num_Archivieren_minWord.ShowUpDown = True
        Me.Num_Archivieren_minWord.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_minWord.TabIndex = 33
        Me.Num_Archivieren_minWord.Value = 50
        '
        'chk_Archivieren_DOC
        '
        Me.chk_Archivieren_DOC.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_DOC.FocusCuesEnabled = False
        Me.chk_Archivieren_DOC.Location = New System.Drawing.Point(8, 32)
        Me.chk_Archivieren_DOC.Name = "chk_Archivieren_DOC"
        Me.chk_Archivieren_DOC.Size = New System.Drawing.Size(332, 24)
        Me.chk_Archivieren_DOC.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_DOC.TabIndex = 9
        Me.chk_Archivieren_DOC.Text = "Word-, RTF, Html- Dateien auslesen bis zu einer Länge von"
        Me.chk_Archivieren_DOC.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_DOC
        '
        '
        '
        '
        Me.Num_Archivieren_DOC.AllowEmptyState = False
        Me.Num_Archivieren_DOC.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_DOC.DisplayFormat = "###,###"
        Me.Num_Archivieren_DOC.Location = New System.Drawing.Point(400, 33)
        Me.Num_Archivieren_DOC.MaxValue = 500000
        Me.Num_Archivieren_DOC.MinValue = 50
        Me.Num_Archivieren_DOC.Name = "Num_Archivieren_DOC"
        Me.Num_Archivieren_DOC.ShowUpDown = True
        Me.Num_Archivieren_DOC.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_DOC.TabIndex = 10
        Me.Num_Archivieren_DOC.Value = 50
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(496, 33)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(75, 23)
        Me.LabelX7.TabIndex = 11
        Me.LabelX7.Text = "Zeichen"
        '
        'chk_Archivieren_XLS
        '
        Me.chk_Archivieren_XLS.BackColor = System.Drawing.Color.Transparent
        Me.chk_Archivieren_XLS.FocusCuesEnabled = False
        Me.chk_Archivieren_XLS.Location = New System.Drawing.Point(12, 92)
        Me.chk_Archivieren_XLS.Name = "chk_Archivieren_XLS"
        Me.chk_Archivieren_XLS.Size = New System.Drawing.Size(332, 24)
        Me.chk_Archivieren_XLS.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Archivieren_XLS.TabIndex = 12
        Me.chk_Archivieren_XLS.Text = "Excel-Dateien auslesen, aktives Blatt bis zu"
        Me.chk_Archivieren_XLS.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_XLS
        '
        '
        '
        '
        Me.Num_Archivieren_XLS.AllowEmptyState = False
        Me.Num_Archivieren_XLS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_XLS.DisplayFormat = "###,###"
        Me.Num_Archivieren_XLS.Location = New System.Drawing.Point(404, 93)
        Me.Num_Archivieren_XLS.MaxValue = 60000
        Me.Num_Archivieren_XLS.MinValue = 50
        Me.Num_Archivieren_XLS.Name = "Num_Archivieren_XLS"
        Me.Num_Archivieren_XLS.ShowUpDown = True
        Me.Num_Archivieren_XLS.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_XLS.TabIndex = 13
        Me.Num_Archivieren_XLS.Value = 50
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(500, 93)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(75, 23)
        Me.LabelX8.TabIndex = 14
        Me.LabelX8.Text = "Zeilen"
        '
        'ExpandablePanel_Allgemein
        '
        '
        '
        '
        Me.ExpandablePanel_Allgemein.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_Allgemein.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_Disable_ZippPwd)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_Arch_MutiThread)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_ReadICOIco)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_ReadEXEIco)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_Zip_Ordner)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.LabelX10)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.SliderArchivierenPrioritaet)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.LabelX26)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.LabelX25)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_RAR_Ordner)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.Num_Archivieren_maxMB)
        Me.ExpandablePanel_Allgemein.Controls.Add(Me.chk_CAB_Ordner)
        Me.ExpandablePanel_Allgemein.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_Allgemein.Expanded = False
        Me.ExpandablePanel_Allgemein.ExpandedBounds = New System.Drawing.Rectangle(1, 44, 662, 307)
        Me.ExpandablePanel_Allgemein.ExpandOnTitleClick = True
        Me.ExpandablePanel_Allgemein.Location = New System.Drawing.Point(1, 44)
        Me.ExpandablePanel_Allgemein.Name = "ExpandablePanel_Allgemein"
        Me.ExpandablePanel_Allgemein.Size = New System.Drawing.Size(662, 26)
        Me.ExpandablePanel_Allgemein.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel_Allgemein.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
        Me.ExpandablePanel_Allgemein.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorderLight
        Me.ExpandablePanel_Allgemein.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_Allgemein.Style.GradientAngle = 90
        Me.ExpandablePanel_Allgemein.TabIndex = 30
        Me.ExpandablePanel_Allgemein.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandablePanel_Allgemein.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandablePanel_Allgemein.TitleStyle.BackgroundImage = My.Resources.Resources.Einstellungen_16
        Me.ExpandablePanel_Allgemein.TitleStyle.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Left
        Me.ExpandablePanel_Allgemein.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_Allgemein.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExpandablePanel_Allgemein.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_Allgemein.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExpandablePanel_Allgemein.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_Allgemein.TitleStyle.MarginLeft = 30
        Me.ExpandablePanel_Allgemein.TitleText = "Allgemeine Einstellungen"
        '
        'chk_Disable_ZippPwd
        '
        Me.chk_Disable_ZippPwd.FocusCuesEnabled = False
        Me.chk_Disable_ZippPwd.Location = New System.Drawing.Point(8, 96)
        Me.chk_Disable_ZippPwd.Name = "chk_Disable_ZippPwd"
        Me.chk_Disable_ZippPwd.Size = New System.Drawing.Size(620, 17)
        Me.chk_Disable_ZippPwd.TabIndex = 33
        Me.chk_Disable_ZippPwd.Text = "Beim archivieren nie nach einem Passwort für komprimierte ZIP-Ordner fragen."
        Me.chk_Disable_ZippPwd.TextColor = System.Drawing.Color.Black
        '
        'chk_Arch_MutiThread
        '
        Me.chk_Arch_MutiThread.FocusCuesEnabled = False
        Me.chk_Arch_MutiThread.Location = New System.Drawing.Point(8, 184)
        Me.chk_Arch_MutiThread.Name = "chk_Arch_MutiThread"
        Me.chk_Arch_MutiThread.Size = New System.Drawing.Size(496, 20)
        Me.chk_Arch_MutiThread.TabIndex = 32
        Me.chk_Arch_MutiThread.Text = "Vorschauen gleichzeitig auf mehreren Threads und Prozessor-Kernen erstellen."
        Me.chk_Arch_MutiThread.TextColor = System.Drawing.Color.Black
        '
        'chk_ReadICOIco
        '
        Me.chk_ReadICOIco.FocusCuesEnabled = False
        Me.chk_ReadICOIco.Location = New System.Drawing.Point(8, 156)
        Me.chk_ReadICOIco.Name = "chk_ReadICOIco"
        Me.chk_ReadICOIco.Size = New System.Drawing.Size(328, 20)
        Me.chk_ReadICOIco.TabIndex = 31
        Me.chk_ReadICOIco.Text = "Vorschauen von *.ico Dateien erstellen."
        Me.chk_ReadICOIco.TextColor = System.Drawing.Color.Black
        '
        'chk_ReadEXEIco
        '
        Me.chk_ReadEXEIco.FocusCuesEnabled = False
        Me.chk_ReadEXEIco.Location = New System.Drawing.Point(8, 132)
        Me.chk_ReadEXEIco.Name = "chk_ReadEXEIco"
        Me.chk_ReadEXEIco.Size = New System.Drawing.Size(392, 20)
        Me.chk_ReadEXEIco.TabIndex = 30
        Me.chk_ReadEXEIco.Text = "Dateisymbole von ausführbaren Dateien (*.exe) auslesen."
        Me.chk_ReadEXEIco.TextColor = System.Drawing.Color.Black
        '
        'chk_Zip_Ordner
        '
        Me.chk_Zip_Ordner.BackColor = System.Drawing.Color.Transparent
        Me.chk_Zip_Ordner.FocusCuesEnabled = False
        Me.chk_Zip_Ordner.Location = New System.Drawing.Point(8, 32)
        Me.chk_Zip_Ordner.Name = "chk_Zip_Ordner"
        Me.chk_Zip_Ordner.Size = New System.Drawing.Size(300, 17)
        Me.chk_Zip_Ordner.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_Zip_Ordner.TabIndex = 23
        Me.chk_Zip_Ordner.Text = "Komprimierte <b>ZIP</b>-Ordner auslesen"
        Me.chk_Zip_Ordner.TextColor = System.Drawing.Color.Black
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(28, 240)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(288, 20)
        Me.LabelX10.TabIndex = 20
        Me.LabelX10.Text = "Prozesspriorität für das erstellen der Vorschauen:"
        '
        'SliderArchivierenPrioritaet
        '
        Me.SliderArchivierenPrioritaet.BackColor = System.Drawing.Color.Transparent
        Me.SliderArchivierenPrioritaet.FocusCuesEnabled = False
        Me.SliderArchivierenPrioritaet.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Left
        Me.SliderArchivierenPrioritaet.LabelWidth = 240
        Me.SliderArchivierenPrioritaet.Location = New System.Drawing.Point(28, 264)
        Me.SliderArchivierenPrioritaet.Maximum = 1
        Me.SliderArchivierenPrioritaet.Minimum = -3
        Me.SliderArchivierenPrioritaet.Name = "SliderArchivierenPrioritaet"
        Me.SliderArchivierenPrioritaet.Size = New System.Drawing.Size(268, 36)
        Me.SliderArchivierenPrioritaet.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.SliderArchivierenPrioritaet.TabIndex = 19
        Me.SliderArchivierenPrioritaet.Text = "Slider1"
        Me.SliderArchivierenPrioritaet.TextColor = System.Drawing.Color.Black
        Me.SliderArchivierenPrioritaet.TrackMarker = False
        Me.SliderArchivierenPrioritaet.Value = 0
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        Me.LabelX26.ForeColor = System.Drawing.Color.Black
        Me.LabelX26.Location = New System.Drawing.Point(28, 212)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(396, 20)
        Me.LabelX26.TabIndex = 29
        Me.LabelX26.Text = "Keine Vorschauen und Suchindex erstellen wenn eine Datei größer ist als"
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        Me.LabelX25.ForeColor = System.Drawing.Color.Black
        Me.LabelX25.Location = New System.Drawing.Point(528, 212)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(75, 23)
        Me.LabelX25.TabIndex = 28
        Me.LabelX25.Text = "MByte"
        '
        'chk_RAR_Ordner
        '
        Me.chk_RAR_Ordner.BackColor = System.Drawing.Color.Transparent
        Me.chk_RAR_Ordner.FocusCuesEnabled = False
        Me.chk_RAR_Ordner.Location = New System.Drawing.Point(8, 52)
        Me.chk_RAR_Ordner.Name = "chk_RAR_Ordner"
        Me.chk_RAR_Ordner.Size = New System.Drawing.Size(368, 17)
        Me.chk_RAR_Ordner.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_RAR_Ordner.TabIndex = 21
        Me.chk_RAR_Ordner.Text = "Komprimierte <b>RAR</b>-Ordner auslesen"
        Me.chk_RAR_Ordner.TextColor = System.Drawing.Color.Black
        '
        'Num_Archivieren_maxMB
        '
        '
        '
        '
        Me.Num_Archivieren_maxMB.AllowEmptyState = False
        Me.Num_Archivieren_maxMB.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Num_Archivieren_maxMB.DisplayFormat = "###,###"
        Me.Num_Archivieren_maxMB.Location = New System.Drawing.Point(432, 212)
        Me.Num_Archivieren_maxMB.MaxValue = 500
        Me.Num_Archivieren_maxMB.MinValue = 1
        Me.Num_Archivieren_maxMB.Name = "Num_Archivieren_maxMB"
        Me.Num_Archivieren_maxMB.ShowUpDown = True
        Me.Num_Archivieren_maxMB.Size = New System.Drawing.Size(80, 23)
        Me.Num_Archivieren_maxMB.TabIndex = 27
        Me.Num_Archivieren_maxMB.Value = 50
        '
        'chk_CAB_Ordner
        '
        Me.chk_CAB_Ordner.BackColor = System.Drawing.Color.Transparent
        Me.chk_CAB_Ordner.FocusCuesEnabled = False
        Me.chk_CAB_Ordner.Location = New System.Drawing.Point(8, 72)
        Me.chk_CAB_Ordner.Name = "chk_CAB_Ordner"
        Me.chk_CAB_Ordner.Size = New System.Drawing.Size(388, 17)
        Me.chk_CAB_Ordner.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_CAB_Ordner.TabIndex = 22
        Me.chk_CAB_Ordner.Text = "Komprimierte <b>CAB</b>-Ordner auslesen (nur Microsoft-Kompatible)"
        Me.chk_CAB_Ordner.TextColor = System.Drawing.Color.Black
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.Controls.Add(Me.LabelX32)
        Me.Panel7.Controls.Add(Me.PictureBox8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(662, 43)
        Me.Panel7.TabIndex = 3
        '
        'LabelX32
        '
        Me.LabelX32.BackColor = System.Drawing.Color.Transparent
        Me.LabelX32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX32.Location = New System.Drawing.Point(44, 8)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(368, 24)
        Me.LabelX32.TabIndex = 1
        Me.LabelX32.Text = "Archivieren"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Image = My.Resources.Resources.Opt_Archivieren_24
        Me.PictureBox8.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 0
        Me.PictureBox8.TabStop = False
        '
        'Tab_Archivieren2
        '
        Me.Tab_Archivieren2.AttachedControl = Me.TabControlPanel6
        Me.Tab_Archivieren2.Name = "Tab_Archivieren2"
        Me.Tab_Archivieren2.Text = "Archivieren"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.btn_ResetSysIcons)
        Me.TabControlPanel5.Controls.Add(Me.btn_ResetUserSetting)
        Me.TabControlPanel5.Controls.Add(Me.LabelX20)
        Me.TabControlPanel5.Controls.Add(Me.LabelX19)
        Me.TabControlPanel5.Controls.Add(Me.ItemPanel_CPUCores)
        Me.TabControlPanel5.Controls.Add(Me.cbo_ProzessPrio)
        Me.TabControlPanel5.Controls.Add(Me.PanelAdminNeeded1)
        Me.TabControlPanel5.Controls.Add(Me.chk_UpdateService)
        Me.TabControlPanel5.Controls.Add(Me.Panel5)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel5.Size = New System.Drawing.Size(664, 482)
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Top) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = -90
        Me.TabControlPanel5.TabIndex = 5
        Me.TabControlPanel5.TabItem = Me.Tab_Erweitert
        '
        'btn_ResetSysIcons
        '
        Me.btn_ResetSysIcons.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ResetSysIcons.AntiAlias = True
        Me.btn_ResetSysIcons.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_ResetSysIcons.Enabled = False
        Me.btn_ResetSysIcons.FocusCuesEnabled = False
        Me.btn_ResetSysIcons.Image = My.Resources.Resources.SysDateiIcons_24
        Me.btn_ResetSysIcons.Location = New System.Drawing.Point(392, 136)
        Me.btn_ResetSysIcons.Name = "btn_ResetSysIcons"
        Me.btn_ResetSysIcons.Size = New System.Drawing.Size(260, 32)
        Me.btn_ResetSysIcons.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_ResetSysIcons.TabIndex = 49
        Me.btn_ResetSysIcons.Text = "System-Datei-Symbole jetzt neu erstellen"
        '
        'btn_ResetUserSetting
        '
        Me.btn_ResetUserSetting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ResetUserSetting.AntiAlias = True
        Me.btn_ResetUserSetting.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_ResetUserSetting.FocusCuesEnabled = False
        Me.btn_ResetUserSetting.Image = My.Resources.Resources.Zuruecksetzen2_24
        Me.btn_ResetUserSetting.Location = New System.Drawing.Point(392, 172)
        Me.btn_ResetUserSetting.Name = "btn_ResetUserSetting"
        Me.btn_ResetUserSetting.Size = New System.Drawing.Size(260, 44)
        Me.btn_ResetUserSetting.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_ResetUserSetting.TabIndex = 48
        Me.btn_ResetUserSetting.Text = "Persönliche Programmeinstellungen auf Grundeinstellung zurücksetzen"
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX20.Location = New System.Drawing.Point(20, 136)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(208, 23)
        Me.LabelX20.TabIndex = 47
        Me.LabelX20.Text = "Auf folgende CPU-Kerne verteilen:"
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX19.Location = New System.Drawing.Point(20, 96)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(196, 23)
        Me.LabelX19.TabIndex = 46
        Me.LabelX19.Text = "EvlaTro Prozess-Priorität:"
        '
        'ItemPanel_CPUCores
        '
        Me.ItemPanel_CPUCores.AutoScroll = True
        Me.ItemPanel_CPUCores.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ItemPanel_CPUCores.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel_CPUCores.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.PaddingBottom = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.PaddingLeft = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.PaddingRight = 1
        Me.ItemPanel_CPUCores.BackgroundStyle.PaddingTop = 1
        Me.ItemPanel_CPUCores.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxItem1})
        Me.ItemPanel_CPUCores.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel_CPUCores.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel_CPUCores.Location = New System.Drawing.Point(232, 136)
        Me.ItemPanel_CPUCores.Name = "ItemPanel_CPUCores"
        Me.ItemPanel_CPUCores.Size = New System.Drawing.Size(128, 200)
        Me.ItemPanel_CPUCores.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ItemPanel_CPUCores.TabIndex = 45
        Me.ItemPanel_CPUCores.Text = "ItemPanel3"
        '
        'CheckBoxItem1
        '
        Me.CheckBoxItem1.Name = "CheckBoxItem1"
        Me.CheckBoxItem1.Text = "CheckBoxItem1"
        '
        'cbo_ProzessPrio
        '
        Me.cbo_ProzessPrio.DisplayMember = "Text"
        Me.cbo_ProzessPrio.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_ProzessPrio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_ProzessPrio.FormattingEnabled = True
        Me.cbo_ProzessPrio.ItemHeight = 17
        Me.cbo_ProzessPrio.Location = New System.Drawing.Point(228, 96)
        Me.cbo_ProzessPrio.Name = "cbo_ProzessPrio"
        Me.cbo_ProzessPrio.Size = New System.Drawing.Size(136, 23)
        Me.cbo_ProzessPrio.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cbo_ProzessPrio.TabIndex = 44
        '
        'PanelAdminNeeded1
        '
        Me.PanelAdminNeeded1.BackColor = System.Drawing.Color.Gold
        Me.PanelAdminNeeded1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdminNeeded1.Controls.Add(Me.PictureBox11)
        Me.PanelAdminNeeded1.Controls.Add(Me.LabelX17)
        Me.PanelAdminNeeded1.Controls.Add(Me.LabelX18)
        Me.PanelAdminNeeded1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelAdminNeeded1.Location = New System.Drawing.Point(1, 447)
        Me.PanelAdminNeeded1.Name = "PanelAdminNeeded1"
        Me.PanelAdminNeeded1.Size = New System.Drawing.Size(662, 34)
        Me.PanelAdminNeeded1.TabIndex = 13
        Me.PanelAdminNeeded1.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.UAC_Shield_24
        Me.PictureBox11.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 2
        Me.PictureBox11.TabStop = False
        '
        'LabelX17
        '
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(52, 8)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(444, 20)
        Me.LabelX17.TabIndex = 1
        Me.LabelX17.Text = "Für diese Einstellungen sind <b>Windows-Administratoren Rechte</b> erforderlich!"
        Me.LabelX17.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX18
        '
        Me.LabelX18.Location = New System.Drawing.Point(32, 8)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(20, 20)
        Me.LabelX18.TabIndex = 0
        Me.LabelX18.Text = "(<font size='12' color='Red'><b>*</b></font>)"
        '
        'chk_UpdateService
        '
        Me.chk_UpdateService.BackColor = System.Drawing.Color.Transparent
        Me.chk_UpdateService.FocusCuesEnabled = False
        Me.chk_UpdateService.Location = New System.Drawing.Point(12, 56)
        Me.chk_UpdateService.Name = "chk_UpdateService"
        Me.chk_UpdateService.Size = New System.Drawing.Size(576, 24)
        Me.chk_UpdateService.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chk_UpdateService.TabIndex = 3
        Me.chk_UpdateService.Text = "Automatische Suche nach kostenlosen Updates nach Programmstart deaktivieren (nich" & _
            "t empfohlen)"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.LabelX5)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(662, 43)
        Me.Panel5.TabIndex = 2
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(44, 8)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(368, 24)
        Me.LabelX5.TabIndex = 1
        Me.LabelX5.Text = "Erweitert"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = My.Resources.Resources.Opt_Erweitert_24
        Me.PictureBox5.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'Tab_Erweitert
        '
        Me.Tab_Erweitert.AttachedControl = Me.TabControlPanel5
        Me.Tab_Erweitert.Name = "Tab_Erweitert"
        Me.Tab_Erweitert.Text = "Erweit"
        '
        'btn_Uebernehmen
        '
        Me.btn_Uebernehmen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Uebernehmen.AntiAlias = True
        Me.btn_Uebernehmen.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_Uebernehmen.Enabled = False
        Me.btn_Uebernehmen.FocusCuesEnabled = False
        Me.btn_Uebernehmen.Location = New System.Drawing.Point(128, 4)
        Me.btn_Uebernehmen.Name = "btn_Uebernehmen"
        Me.btn_Uebernehmen.Size = New System.Drawing.Size(112, 32)
        Me.btn_Uebernehmen.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Uebernehmen.TabIndex = 10
        Me.btn_Uebernehmen.Text = "Ü&bernehmen"
        '
        'PanelButtons
        '
        Me.PanelButtons.Controls.Add(Me.btn_OK)
        Me.PanelButtons.Controls.Add(Me.btn_Uebernehmen)
        Me.PanelButtons.Controls.Add(Me.btn_Abbrechen)
        Me.PanelButtons.Location = New System.Drawing.Point(468, 528)
        Me.PanelButtons.Name = "PanelButtons"
        Me.PanelButtons.Size = New System.Drawing.Size(368, 44)
        Me.PanelButtons.TabIndex = 11
        '
        'FolderBrowserDialog1
        '
        '
        'tmr_WartenAufDBVerschiebenBeendet
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(12, 532)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(280, 24)
        Me.LabelX3.TabIndex = 12
        Me.LabelX3.Text = "*) Einschränkungen der LITE-Edition"
        Me.LabelX3.Visible = False
        '
        'frm_Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(851, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.PanelButtons)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ItemPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Einstellungen"
        Me.Text = "Einstellungen"
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        Me.PanelWirdVerschoben.ResumeLayout(False)
        Me.PanelWirdVerschoben.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAdminNeeded2.ResumeLayout(False)
        Me.PanelAdminNeeded2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel6.ResumeLayout(False)
        Me.ExpandablePanel_AudioCD.ResumeLayout(False)
        Me.ExpandablePanel_ID3.ResumeLayout(False)
        CType(Me.Num_Archivieren_minID3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_Bilder.ResumeLayout(False)
        CType(Me.Num_Archivieren_PIC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_minBild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_PDF.ResumeLayout(False)
        CType(Me.Num_Archivieren_minPDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_PDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_TextDateien.ResumeLayout(False)
        CType(Me.Num_Archivieren_minTXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_TXT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_WordExcel.ResumeLayout(False)
        CType(Me.Num_Archivieren_minExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_minWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_DOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Archivieren_XLS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_Allgemein.ResumeLayout(False)
        CType(Me.Num_Archivieren_maxMB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel5.ResumeLayout(False)
        Me.PanelAdminNeeded1.ResumeLayout(False)
        Me.PanelAdminNeeded1.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
