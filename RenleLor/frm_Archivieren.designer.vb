Partial Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Archivieren))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.Panel_Header = New System.Windows.Forms.Panel
        Me.Tree_Directories = New DevComponents.AdvTree.AdvTree
        Me.Node1 = New DevComponents.AdvTree.Node
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage5 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.btn_verkleinern = New DevComponents.DotNetBar.ButtonX
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.ItmC_CDRom = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.ItmC_Removeable = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.ItmC_Fixed = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.ItmC_Network = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.ItmC_Other = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.Panel_Refresh = New System.Windows.Forms.Panel
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_RefreshDriveList = New DevComponents.DotNetBar.ButtonItem
        Me.btn_NetzwerkPfad = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Einstellungen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonItem
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel_OKAbbrechen = New System.Windows.Forms.Panel
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.Tab_Nix = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel8 = New DevComponents.DotNetBar.TabControlPanel
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage4 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Tab_MainListeLaden = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel7 = New DevComponents.DotNetBar.TabControlPanel
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage3 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Tab_CleanUp = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel
        Me.btn_RefreshDriveList2 = New DevComponents.DotNetBar.ButtonX
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage2 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.Tab_NotReady = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Tab_Freedb = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ProgressBar2 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Tab_Archivieren = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel
        Me.Grid_AudioCDTracks = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_AudioCD_Nummer = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_AufbewOrt = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.cbo_AudioCD_Kategorie = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX
        Me.txt_AudioCD_Notiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Genre = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Artist = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.txt_AudioCD_Album = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_AudioCD_Year = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.pic_AudioCDCover = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.btn_AudioCD_ResetInfos = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AudioCD_ErneutInetLaden = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.btn_AudioCD_BildEntfernen = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AudioCD_Bild = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AudioCD_Bild_ausDatei = New DevComponents.DotNetBar.ButtonItem
        Me.btn_AudioCD_BildScannen = New DevComponents.DotNetBar.ButtonItem
        Me.Tab_AudioCD = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.Panel_Uebernahme = New DevComponents.DotNetBar.ExpandablePanel
        Me.TableLayoutPanel_DoubleBuffered1 = New RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered(Me.components)
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX
        Me.lbl_DriveIcon = New DevComponents.DotNetBar.LabelX
        Me.cbo_DriveIcon = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX
        Me.txt_Bezeichnung = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Aufbewahrungsort = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_DatentraegerNr = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Datentraegernotiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.cbo_Kategorie = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lbl_AbbruchInfo = New DevComponents.DotNetBar.LabelX
        Me.img_Status_PDFDateien = New System.Windows.Forms.PictureBox
        Me.lbl_PDFDateien = New DevComponents.DotNetBar.LabelX
        Me.lbl_Info_PDFDateien = New DevComponents.DotNetBar.LabelX
        Me.lbl_DateiInfos = New DevComponents.DotNetBar.LabelX
        Me.btn_EinlesenAbbrechen = New DevComponents.DotNetBar.ButtonX
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.lbl_Musikdateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_Symbole = New System.Windows.Forms.PictureBox
        Me.lbl_Info_MusikDateien = New DevComponents.DotNetBar.LabelX
        Me.lbl_Info_Symbole = New DevComponents.DotNetBar.LabelX
        Me.lbl_Info_Dateiinfos = New DevComponents.DotNetBar.LabelX
        Me.lbl_Symbole = New DevComponents.DotNetBar.LabelX
        Me.lbl_TextDateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_WordDateien = New System.Windows.Forms.PictureBox
        Me.lbl_Info_Textdateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_ExcelDateien = New System.Windows.Forms.PictureBox
        Me.lbl_Bilddateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_BildDateien = New System.Windows.Forms.PictureBox
        Me.lbl_Info_Bilddateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_TextDateien = New System.Windows.Forms.PictureBox
        Me.lbl_ExcelDateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_MusikDateien = New System.Windows.Forms.PictureBox
        Me.lbl_Info_ExcelDateien = New DevComponents.DotNetBar.LabelX
        Me.img_Status_FileFolder = New System.Windows.Forms.PictureBox
        Me.lbl_WordDateien = New DevComponents.DotNetBar.LabelX
        Me.lbl_Info_WordDateien = New DevComponents.DotNetBar.LabelX
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ProgressBar3 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.lbl_Info_Einlesen = New DevComponents.DotNetBar.LabelX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lbl_Info_ZippEinlesen = New DevComponents.DotNetBar.LabelX
        Me.lbl_MainInfo = New DevComponents.DotNetBar.LabelX
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.img_Info_curr_Drive = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.lbl_Info_curr_Drive = New DevComponents.DotNetBar.LabelX
        Me.Tab_Daten = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.tmr_Info_Einlesen = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_Info_ZippEntpacken = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_InfoFileRead = New System.Windows.Forms.Timer(Me.components)
        Me.TextControl1 = New TXTextControl.TextControl
        Me.TextControl2 = New TXTextControl.TextControl
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.lbl_currFilename = New DevComponents.DotNetBar.LabelItem
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.tmr_FolderIconsRead = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_MiniSize = New System.Windows.Forms.Panel
        Me.lbl_GadgetInfo = New DevComponents.DotNetBar.LabelX
        Me.btn_RostoreFrm = New DevComponents.DotNetBar.ButtonX
        Me.ProgressBar4 = New System.Windows.Forms.ProgressBar
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel_Header.SuspendLayout()
        CType(Me.Tree_Directories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel_Refresh.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel_OKAbbrechen.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel8.SuspendLayout()
        Me.TabControlPanel7.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        CType(Me.Grid_AudioCDTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pic_AudioCDCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.Panel_Uebernahme.SuspendLayout()
        Me.TableLayoutPanel_DoubleBuffered1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.img_Status_PDFDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_Symbole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_WordDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_ExcelDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_BildDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_TextDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_MusikDateien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Status_FileFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_MiniSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_OK.Enabled = False
        Me.btn_OK.FocusCuesEnabled = False
        Me.btn_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(12, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(112, 32)
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "&OK"
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(134, 8)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(112, 32)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Abbrechen.TabIndex = 7
        Me.btn_Abbrechen.Text = "&Abbrechen"
        '
        'tmr_Load
        '
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 24)
        '
        'Panel_Header
        '
        Me.Panel_Header.BackColor = System.Drawing.Color.White
        Me.Panel_Header.Controls.Add(Me.Tree_Directories)
        Me.Panel_Header.Controls.Add(Me.LabelX25)
        Me.Panel_Header.Controls.Add(Me.LabelX24)
        Me.Panel_Header.Controls.Add(Me.ReflectionImage5)
        Me.Panel_Header.Controls.Add(Me.btn_verkleinern)
        Me.Panel_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Header.Location = New System.Drawing.Point(0, 100)
        Me.Panel_Header.Name = "Panel_Header"
        Me.Panel_Header.Size = New System.Drawing.Size(1004, 92)
        Me.Panel_Header.TabIndex = 8
        '
        'Tree_Directories
        '
        Me.Tree_Directories.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.Tree_Directories.AllowDrop = True
        Me.Tree_Directories.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.Tree_Directories.BackgroundStyle.Class = "TreeBorderKey"
        Me.Tree_Directories.ExpandWidth = 20
        Me.Tree_Directories.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Tree_Directories.Location = New System.Drawing.Point(680, 8)
        Me.Tree_Directories.Name = "Tree_Directories"
        Me.Tree_Directories.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.Node1})
        Me.Tree_Directories.NodesConnector = Me.NodeConnector1
        Me.Tree_Directories.NodeStyle = Me.ElementStyle1
        Me.Tree_Directories.PathSeparator = ";"
        Me.Tree_Directories.Size = New System.Drawing.Size(288, 80)
        Me.Tree_Directories.Styles.Add(Me.ElementStyle1)
        Me.Tree_Directories.TabIndex = 1
        Me.Tree_Directories.Text = "AdvTree1"
        Me.Tree_Directories.Visible = False
        '
        'Node1
        '
        Me.Node1.Expanded = True
        Me.Node1.Name = "Node1"
        Me.Node1.Text = "Node1"
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'LabelX25
        '
        Me.LabelX25.Location = New System.Drawing.Point(80, 36)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(580, 52)
        Me.LabelX25.TabIndex = 3
        Me.LabelX25.Text = "Wählen Sie den Datenträger den Sie Ihrem Archiv hinzufügen möchten und lassen Sie " & _
            "EvlaTro alle verfügbaren Informationen einlesen."
        Me.LabelX25.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX25.WordWrap = True
        '
        'LabelX24
        '
        Me.LabelX24.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX24.Location = New System.Drawing.Point(80, 8)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(384, 23)
        Me.LabelX24.TabIndex = 2
        Me.LabelX24.Text = "Datenträger dem Archiv hinzufügen..."
        '
        'ReflectionImage5
        '
        Me.ReflectionImage5.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage5.Image = My.Resources.Resources.Neuer_Datentraeger_48
        Me.ReflectionImage5.Location = New System.Drawing.Point(8, 8)
        Me.ReflectionImage5.Name = "ReflectionImage5"
        Me.ReflectionImage5.Size = New System.Drawing.Size(64, 80)
        Me.ReflectionImage5.TabIndex = 1
        '
        'btn_verkleinern
        '
        Me.btn_verkleinern.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_verkleinern.AntiAlias = True
        Me.btn_verkleinern.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_verkleinern.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_verkleinern.FocusCuesEnabled = False
        Me.btn_verkleinern.Image = My.Resources.Resources.Dreieck_Runter_16
        Me.btn_verkleinern.Location = New System.Drawing.Point(976, 0)
        Me.btn_verkleinern.Name = "btn_verkleinern"
        Me.btn_verkleinern.Size = New System.Drawing.Size(28, 92)
        Me.btn_verkleinern.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_verkleinern.TabIndex = 0
        Me.btn_verkleinern.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ItemPanel1)
        Me.Panel2.Controls.Add(Me.Panel_Refresh)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 192)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(308, 615)
        Me.Panel2.TabIndex = 9
        '
        'ItemPanel1
        '
        Me.ItemPanel1.AutoScroll = True
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel1.FitButtonsToContainerWidth = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItmC_CDRom, Me.ItmC_Removeable, Me.ItmC_Fixed, Me.ItmC_Network, Me.ItmC_Other})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 40)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(308, 575)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 1
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ItmC_CDRom
        '
        Me.ItmC_CDRom.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItmC_CDRom.Name = "ItmC_CDRom"
        Me.ItmC_CDRom.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        '
        'LabelItem1
        '
        Me.LabelItem1.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "DVD- und CD-Laufwerke"
        Me.LabelItem1.Visible = False
        '
        'ItmC_Removeable
        '
        Me.ItmC_Removeable.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItmC_Removeable.Name = "ItmC_Removeable"
        Me.ItmC_Removeable.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2})
        '
        'LabelItem2
        '
        Me.LabelItem2.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "Wechseldatenträger"
        Me.LabelItem2.Visible = False
        '
        'ItmC_Fixed
        '
        Me.ItmC_Fixed.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItmC_Fixed.Name = "ItmC_Fixed"
        Me.ItmC_Fixed.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3})
        '
        'LabelItem3
        '
        Me.LabelItem3.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "Lokale Festplatten"
        Me.LabelItem3.Visible = False
        '
        'ItmC_Network
        '
        Me.ItmC_Network.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItmC_Network.Name = "ItmC_Network"
        Me.ItmC_Network.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem4})
        '
        'LabelItem4
        '
        Me.LabelItem4.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem4.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "Netzlaufwerke xx"
        Me.LabelItem4.Visible = False
        '
        'ItmC_Other
        '
        Me.ItmC_Other.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItmC_Other.Name = "ItmC_Other"
        Me.ItmC_Other.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem5})
        '
        'LabelItem5
        '
        Me.LabelItem5.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem5.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "Andere Datenträger xx"
        Me.LabelItem5.Visible = False
        '
        'Panel_Refresh
        '
        Me.Panel_Refresh.Controls.Add(Me.RibbonBar2)
        Me.Panel_Refresh.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Refresh.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Refresh.Name = "Panel_Refresh"
        Me.Panel_Refresh.Size = New System.Drawing.Size(308, 40)
        Me.Panel_Refresh.TabIndex = 0
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_RefreshDriveList, Me.btn_NetzwerkPfad, Me.btn_Einstellungen, Me.btn_Hilfe})
        Me.RibbonBar2.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar2.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(308, 40)
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar2.TabIndex = 0
        Me.RibbonBar2.Text = "RibbonBar2"
        Me.RibbonBar2.TitleVisible = False
        '
        'btn_RefreshDriveList
        '
        Me.btn_RefreshDriveList.AlternateShortCutText = "F5"
        Me.btn_RefreshDriveList.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_RefreshDriveList.Image = My.Resources.Resources.Refresh_24
        Me.btn_RefreshDriveList.Name = "btn_RefreshDriveList"
        Me.btn_RefreshDriveList.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.btn_RefreshDriveList.SubItemsExpandWidth = 14
        Me.btn_RefreshDriveList.Text = "Laufwerke<br/><b>aktualisieren</b>"
        '
        'btn_NetzwerkPfad
        '
        Me.btn_NetzwerkPfad.BeginGroup = True
        Me.btn_NetzwerkPfad.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_NetzwerkPfad.Image = My.Resources.Resources.Netzwerkpfad_24
        Me.btn_NetzwerkPfad.Name = "btn_NetzwerkPfad"
        Me.btn_NetzwerkPfad.SubItemsExpandWidth = 14
        Me.btn_NetzwerkPfad.Text = "Netzwerkpfad<br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auswählen..."
        '
        'btn_Einstellungen
        '
        Me.btn_Einstellungen.AlternateShortCutText = "Strg+E"
        Me.btn_Einstellungen.BeginGroup = True
        Me.btn_Einstellungen.Image = My.Resources.Resources.Einstellungen_24
        Me.btn_Einstellungen.Name = "btn_Einstellungen"
        Me.btn_Einstellungen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlE)
        Me.btn_Einstellungen.SubItemsExpandWidth = 14
        Me.btn_Einstellungen.Text = "Einstellungen"
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AlternateShortCutText = "F1"
        Me.btn_Hilfe.BeginGroup = True
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.btn_Hilfe.SubItemsExpandWidth = 14
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel_OKAbbrechen)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(308, 759)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(696, 48)
        Me.Panel4.TabIndex = 10
        '
        'Panel_OKAbbrechen
        '
        Me.Panel_OKAbbrechen.Controls.Add(Me.btn_OK)
        Me.Panel_OKAbbrechen.Controls.Add(Me.btn_Abbrechen)
        Me.Panel_OKAbbrechen.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_OKAbbrechen.Location = New System.Drawing.Point(440, 0)
        Me.Panel_OKAbbrechen.Name = "Panel_OKAbbrechen"
        Me.Panel_OKAbbrechen.Size = New System.Drawing.Size(256, 48)
        Me.Panel_OKAbbrechen.TabIndex = 8
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel8)
        Me.TabControl1.Controls.Add(Me.TabControlPanel7)
        Me.TabControl1.Controls.Add(Me.TabControlPanel6)
        Me.TabControl1.Controls.Add(Me.TabControlPanel5)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel3)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(308, 192)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(696, 567)
        Me.TabControl1.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Tabs.Add(Me.Tab_Nix)
        Me.TabControl1.Tabs.Add(Me.Tab_Daten)
        Me.TabControl1.Tabs.Add(Me.Tab_AudioCD)
        Me.TabControl1.Tabs.Add(Me.Tab_Archivieren)
        Me.TabControl1.Tabs.Add(Me.Tab_Freedb)
        Me.TabControl1.Tabs.Add(Me.Tab_NotReady)
        Me.TabControl1.Tabs.Add(Me.Tab_CleanUp)
        Me.TabControl1.Tabs.Add(Me.Tab_MainListeLaden)
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.LabelX1)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = -90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.Tab_Nix
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.Location = New System.Drawing.Point(28, 40)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(568, 28)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Wählen Sie das Laufwerk das Sie jetzt archivieren möchten"
        '
        'Tab_Nix
        '
        Me.Tab_Nix.AttachedControl = Me.TabControlPanel1
        Me.Tab_Nix.Name = "Tab_Nix"
        Me.Tab_Nix.Text = "Nix"
        '
        'TabControlPanel8
        '
        Me.TabControlPanel8.Controls.Add(Me.LabelX22)
        Me.TabControlPanel8.Controls.Add(Me.LabelX23)
        Me.TabControlPanel8.Controls.Add(Me.ReflectionImage4)
        Me.TabControlPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel8.Name = "TabControlPanel8"
        Me.TabControlPanel8.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel8.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel8.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel8.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel8.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel8.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel8.Style.GradientAngle = -90
        Me.TabControlPanel8.TabIndex = 8
        Me.TabControlPanel8.TabItem = Me.Tab_MainListeLaden
        '
        'LabelX22
        '
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        Me.LabelX22.Location = New System.Drawing.Point(144, 224)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(444, 40)
        Me.LabelX22.TabIndex = 10
        Me.LabelX22.Text = "Neuer Datenträger wird in die Datenbank integriert..."
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.Font = New System.Drawing.Font("Segoe UI", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX23.Location = New System.Drawing.Point(144, 188)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(468, 28)
        Me.LabelX23.TabIndex = 9
        Me.LabelX23.Text = "Integration..."
        '
        'ReflectionImage4
        '
        Me.ReflectionImage4.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage4.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage4.Image = My.Resources.Resources.Uebernahme_Daten_48
        Me.ReflectionImage4.Location = New System.Drawing.Point(60, 180)
        Me.ReflectionImage4.Name = "ReflectionImage4"
        Me.ReflectionImage4.Size = New System.Drawing.Size(64, 96)
        Me.ReflectionImage4.TabIndex = 8
        '
        'Tab_MainListeLaden
        '
        Me.Tab_MainListeLaden.AttachedControl = Me.TabControlPanel8
        Me.Tab_MainListeLaden.Name = "Tab_MainListeLaden"
        Me.Tab_MainListeLaden.Text = "MainListeLaden"
        '
        'TabControlPanel7
        '
        Me.TabControlPanel7.Controls.Add(Me.LabelX13)
        Me.TabControlPanel7.Controls.Add(Me.LabelX12)
        Me.TabControlPanel7.Controls.Add(Me.ReflectionImage3)
        Me.TabControlPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel7.Name = "TabControlPanel7"
        Me.TabControlPanel7.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel7.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel7.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel7.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel7.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel7.Style.GradientAngle = -90
        Me.TabControlPanel7.TabIndex = 7
        Me.TabControlPanel7.TabItem = Me.Tab_CleanUp
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.Location = New System.Drawing.Point(144, 224)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(444, 40)
        Me.LabelX13.TabIndex = 7
        Me.LabelX13.Text = "Temporäre Dateien werden gelöscht und Speicherbereiche freigegeben..."
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.Font = New System.Drawing.Font("Segoe UI", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX12.Location = New System.Drawing.Point(144, 188)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(468, 28)
        Me.LabelX12.TabIndex = 6
        Me.LabelX12.Text = "Bereinigen..."
        '
        'ReflectionImage3
        '
        Me.ReflectionImage3.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage3.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage3.Image = My.Resources.Resources.CleanUp_48
        Me.ReflectionImage3.Location = New System.Drawing.Point(60, 180)
        Me.ReflectionImage3.Name = "ReflectionImage3"
        Me.ReflectionImage3.Size = New System.Drawing.Size(64, 96)
        Me.ReflectionImage3.TabIndex = 5
        '
        'Tab_CleanUp
        '
        Me.Tab_CleanUp.AttachedControl = Me.TabControlPanel7
        Me.Tab_CleanUp.Name = "Tab_CleanUp"
        Me.Tab_CleanUp.Text = "Bereinigen"
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.Controls.Add(Me.btn_RefreshDriveList2)
        Me.TabControlPanel6.Controls.Add(Me.LabelX11)
        Me.TabControlPanel6.Controls.Add(Me.LabelX10)
        Me.TabControlPanel6.Controls.Add(Me.ReflectionImage2)
        Me.TabControlPanel6.Controls.Add(Me.LabelX9)
        Me.TabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel6.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel6.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel6.Style.GradientAngle = -90
        Me.TabControlPanel6.TabIndex = 6
        Me.TabControlPanel6.TabItem = Me.Tab_NotReady
        '
        'btn_RefreshDriveList2
        '
        Me.btn_RefreshDriveList2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_RefreshDriveList2.AntiAlias = True
        Me.btn_RefreshDriveList2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_RefreshDriveList2.FocusCuesEnabled = False
        Me.btn_RefreshDriveList2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_RefreshDriveList2.Image = My.Resources.Resources.Refresh_48
        Me.btn_RefreshDriveList2.Location = New System.Drawing.Point(168, 292)
        Me.btn_RefreshDriveList2.Name = "btn_RefreshDriveList2"
        Me.btn_RefreshDriveList2.Size = New System.Drawing.Size(272, 60)
        Me.btn_RefreshDriveList2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_RefreshDriveList2.TabIndex = 8
        Me.btn_RefreshDriveList2.Text = "Laufwerke<br/><b>aktualisieren</b>"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.Location = New System.Drawing.Point(104, 256)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(512, 24)
        Me.LabelX11.TabIndex = 7
        Me.LabelX11.Text = "Klicken Sie auf [Laufwerke aktualisieren], um Ihre Liste zu aktualisieren"
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.Location = New System.Drawing.Point(104, 232)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(512, 24)
        Me.LabelX10.TabIndex = 6
        Me.LabelX10.Text = "Das Laufwerk ist nicht bereit, bzw. der Datenträger wurde entfernt oder ist nicht " & _
            "lesbar."
        '
        'ReflectionImage2
        '
        Me.ReflectionImage2.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage2.Image = My.Resources.Resources.NichtBereit_48
        Me.ReflectionImage2.Location = New System.Drawing.Point(20, 180)
        Me.ReflectionImage2.Name = "ReflectionImage2"
        Me.ReflectionImage2.Size = New System.Drawing.Size(64, 96)
        Me.ReflectionImage2.TabIndex = 5
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.Font = New System.Drawing.Font("Segoe UI", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LabelX9.Location = New System.Drawing.Point(100, 192)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(468, 32)
        Me.LabelX9.TabIndex = 0
        Me.LabelX9.Text = "Laufwerk nicht bereit"
        '
        'Tab_NotReady
        '
        Me.Tab_NotReady.AttachedControl = Me.TabControlPanel6
        Me.Tab_NotReady.Name = "Tab_NotReady"
        Me.Tab_NotReady.Text = "Nicht Bereit"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.ReflectionImage1)
        Me.TabControlPanel5.Controls.Add(Me.LabelX3)
        Me.TabControlPanel5.Controls.Add(Me.LabelX2)
        Me.TabControlPanel5.Controls.Add(Me.PictureBox1)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel5.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = -90
        Me.TabControlPanel5.TabIndex = 5
        Me.TabControlPanel5.TabItem = Me.Tab_Freedb
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.Inet_Load_48
        Me.ReflectionImage1.Location = New System.Drawing.Point(20, 180)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(64, 96)
        Me.ReflectionImage1.TabIndex = 4
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.Location = New System.Drawing.Point(152, 236)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(444, 56)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Informationen zu dieser CD werden aus dem Internet geladen...<br/><br/>Haben Sie e" & _
            "inen Moment Geduld..."
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(144, 196)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(120, 28)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Audio CD..."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.anim_Warten
        Me.PictureBox1.Location = New System.Drawing.Point(96, 196)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Tab_Freedb
        '
        Me.Tab_Freedb.AttachedControl = Me.TabControlPanel5
        Me.Tab_Freedb.Name = "Tab_Freedb"
        Me.Tab_Freedb.Text = "Freedb"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.Panel12)
        Me.TabControlPanel4.Controls.Add(Me.Panel11)
        Me.TabControlPanel4.Controls.Add(Me.Panel10)
        Me.TabControlPanel4.Controls.Add(Me.Panel9)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = -90
        Me.TabControlPanel4.TabIndex = 4
        Me.TabControlPanel4.TabItem = Me.Tab_Archivieren
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(1, 264)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(694, 80)
        Me.Panel12.TabIndex = 3
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.Controls.Add(Me.ProgressBar2)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(1, 224)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(60, 8, 60, 8)
        Me.Panel11.Size = New System.Drawing.Size(694, 40)
        Me.Panel11.TabIndex = 2
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar2.FocusCuesEnabled = False
        Me.ProgressBar2.Location = New System.Drawing.Point(60, 8)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(574, 24)
        Me.ProgressBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar2.TabIndex = 0
        Me.ProgressBar2.Text = "Informationen werden in Ihre Datenbank übernommen..."
        Me.ProgressBar2.TextVisible = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(1, 81)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(694, 143)
        Me.Panel10.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(1, 1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(694, 80)
        Me.Panel9.TabIndex = 0
        '
        'Tab_Archivieren
        '
        Me.Tab_Archivieren.AttachedControl = Me.TabControlPanel4
        Me.Tab_Archivieren.Name = "Tab_Archivieren"
        Me.Tab_Archivieren.Text = "Archivieren"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.Grid_AudioCDTracks)
        Me.TabControlPanel3.Controls.Add(Me.Panel3)
        Me.TabControlPanel3.Controls.Add(Me.Panel5)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = -90
        Me.TabControlPanel3.TabIndex = 3
        Me.TabControlPanel3.TabItem = Me.Tab_AudioCD
        '
        'Grid_AudioCDTracks
        '
        Me.Grid_AudioCDTracks.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Grid_AudioCDTracks.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Grid_AudioCDTracks.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grid_AudioCDTracks.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_AudioCDTracks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_AudioCDTracks.Location = New System.Drawing.Point(1, 232)
        Me.Grid_AudioCDTracks.Name = "Grid_AudioCDTracks"
        Me.Grid_AudioCDTracks.Rows.DefaultSize = 20
        Me.Grid_AudioCDTracks.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.Grid_AudioCDTracks.Size = New System.Drawing.Size(694, 309)
        Me.Grid_AudioCDTracks.StyleInfo = resources.GetString("Grid_AudioCDTracks.StyleInfo")
        Me.Grid_AudioCDTracks.TabIndex = 3
        Me.Grid_AudioCDTracks.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Controls.Add(Me.pic_AudioCDCover)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(1, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel3.Size = New System.Drawing.Size(694, 200)
        Me.Panel3.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Nummer, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_AufbewOrt, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cbo_AudioCD_Kategorie, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX21, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX20, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX19, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Notiz, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Genre, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Artist, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX7, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX8, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Album, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_AudioCD_Year, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(128, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(558, 184)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txt_AudioCD_Nummer
        '
        Me.txt_AudioCD_Nummer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Nummer.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Nummer.Location = New System.Drawing.Point(362, 84)
        Me.txt_AudioCD_Nummer.MaxLength = 230
        Me.txt_AudioCD_Nummer.Name = "txt_AudioCD_Nummer"
        Me.txt_AudioCD_Nummer.Size = New System.Drawing.Size(193, 23)
        Me.txt_AudioCD_Nummer.TabIndex = 15
        Me.txt_AudioCD_Nummer.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_AudioCD_Nummer.WatermarkText = "Eigene Nummer"
        '
        'txt_AudioCD_AufbewOrt
        '
        Me.txt_AudioCD_AufbewOrt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_AufbewOrt.Border.Class = "TextBoxBorder"
        Me.TableLayoutPanel1.SetColumnSpan(Me.txt_AudioCD_AufbewOrt, 3)
        Me.txt_AudioCD_AufbewOrt.Location = New System.Drawing.Point(93, 113)
        Me.txt_AudioCD_AufbewOrt.MaxLength = 230
        Me.txt_AudioCD_AufbewOrt.Name = "txt_AudioCD_AufbewOrt"
        Me.txt_AudioCD_AufbewOrt.Size = New System.Drawing.Size(462, 23)
        Me.txt_AudioCD_AufbewOrt.TabIndex = 14
        Me.txt_AudioCD_AufbewOrt.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_AudioCD_AufbewOrt.WatermarkText = "Aufbewahrungsort"
        '
        'cbo_AudioCD_Kategorie
        '
        Me.cbo_AudioCD_Kategorie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_AudioCD_Kategorie.DisplayMember = "Text"
        Me.cbo_AudioCD_Kategorie.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_AudioCD_Kategorie.DropDownHeight = 420
        Me.cbo_AudioCD_Kategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_AudioCD_Kategorie.FocusCuesEnabled = False
        Me.cbo_AudioCD_Kategorie.FormattingEnabled = True
        Me.cbo_AudioCD_Kategorie.IntegralHeight = False
        Me.cbo_AudioCD_Kategorie.ItemHeight = 17
        Me.cbo_AudioCD_Kategorie.Location = New System.Drawing.Point(93, 84)
        Me.cbo_AudioCD_Kategorie.Name = "cbo_AudioCD_Kategorie"
        Me.cbo_AudioCD_Kategorie.Size = New System.Drawing.Size(193, 23)
        Me.cbo_AudioCD_Kategorie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbo_AudioCD_Kategorie.TabIndex = 13
        '
        'LabelX21
        '
        Me.LabelX21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX21.Location = New System.Drawing.Point(3, 113)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.PaddingLeft = 8
        Me.LabelX21.Size = New System.Drawing.Size(84, 21)
        Me.LabelX21.TabIndex = 12
        Me.LabelX21.Text = "Aufbew.-Ort:"
        '
        'LabelX20
        '
        Me.LabelX20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX20.Location = New System.Drawing.Point(292, 84)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.PaddingLeft = 8
        Me.LabelX20.Size = New System.Drawing.Size(64, 23)
        Me.LabelX20.TabIndex = 11
        Me.LabelX20.Text = "Nummer:"
        '
        'LabelX19
        '
        Me.LabelX19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX19.Location = New System.Drawing.Point(3, 84)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.PaddingLeft = 8
        Me.LabelX19.Size = New System.Drawing.Size(84, 23)
        Me.LabelX19.TabIndex = 10
        Me.LabelX19.Text = "Kategorie:"
        '
        'txt_AudioCD_Notiz
        '
        Me.txt_AudioCD_Notiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AudioCD_Notiz.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.txt_AudioCD_Notiz.Border.Class = "TextBoxBorder"
        Me.TableLayoutPanel1.SetColumnSpan(Me.txt_AudioCD_Notiz, 3)
        Me.txt_AudioCD_Notiz.ForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_AudioCD_Notiz.Location = New System.Drawing.Point(93, 140)
        Me.txt_AudioCD_Notiz.Multiline = True
        Me.txt_AudioCD_Notiz.Name = "txt_AudioCD_Notiz"
        Me.txt_AudioCD_Notiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_AudioCD_Notiz.Size = New System.Drawing.Size(462, 41)
        Me.txt_AudioCD_Notiz.TabIndex = 9
        Me.txt_AudioCD_Notiz.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txt_AudioCD_Notiz.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Notiz.WatermarkText = "Notiz zu dieser CD"
        '
        'txt_AudioCD_Genre
        '
        Me.txt_AudioCD_Genre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Genre.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Genre.Location = New System.Drawing.Point(362, 57)
        Me.txt_AudioCD_Genre.Name = "txt_AudioCD_Genre"
        Me.txt_AudioCD_Genre.Size = New System.Drawing.Size(193, 23)
        Me.txt_AudioCD_Genre.TabIndex = 8
        Me.txt_AudioCD_Genre.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txt_AudioCD_Genre.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Genre.WatermarkText = "Genre"
        '
        'txt_AudioCD_Artist
        '
        Me.txt_AudioCD_Artist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Artist.Border.Class = "TextBoxBorder"
        Me.TableLayoutPanel1.SetColumnSpan(Me.txt_AudioCD_Artist, 3)
        Me.txt_AudioCD_Artist.Location = New System.Drawing.Point(93, 30)
        Me.txt_AudioCD_Artist.Name = "txt_AudioCD_Artist"
        Me.txt_AudioCD_Artist.Size = New System.Drawing.Size(462, 23)
        Me.txt_AudioCD_Artist.TabIndex = 6
        Me.txt_AudioCD_Artist.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txt_AudioCD_Artist.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Artist.WatermarkText = "Interpret"
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX4.Location = New System.Drawing.Point(3, 3)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.PaddingLeft = 8
        Me.LabelX4.PaddingTop = 2
        Me.LabelX4.Size = New System.Drawing.Size(84, 21)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = "Album:"
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX5.Location = New System.Drawing.Point(3, 30)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.PaddingLeft = 8
        Me.LabelX5.PaddingTop = 2
        Me.LabelX5.Size = New System.Drawing.Size(84, 21)
        Me.LabelX5.TabIndex = 1
        Me.LabelX5.Text = "Interpret:"
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX6
        '
        Me.LabelX6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX6.Location = New System.Drawing.Point(3, 57)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.PaddingLeft = 8
        Me.LabelX6.PaddingTop = 2
        Me.LabelX6.Size = New System.Drawing.Size(84, 21)
        Me.LabelX6.TabIndex = 2
        Me.LabelX6.Text = "Jahr:"
        Me.LabelX6.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX7
        '
        Me.LabelX7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX7.Location = New System.Drawing.Point(292, 57)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.PaddingLeft = 8
        Me.LabelX7.PaddingTop = 2
        Me.LabelX7.Size = New System.Drawing.Size(64, 21)
        Me.LabelX7.TabIndex = 3
        Me.LabelX7.Text = "Genre:"
        Me.LabelX7.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX8
        '
        Me.LabelX8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX8.Location = New System.Drawing.Point(3, 140)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.PaddingLeft = 8
        Me.LabelX8.Size = New System.Drawing.Size(84, 41)
        Me.LabelX8.TabIndex = 4
        Me.LabelX8.Text = "Notiz:"
        Me.LabelX8.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'txt_AudioCD_Album
        '
        Me.txt_AudioCD_Album.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Album.Border.Class = "TextBoxBorder"
        Me.TableLayoutPanel1.SetColumnSpan(Me.txt_AudioCD_Album, 3)
        Me.txt_AudioCD_Album.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Album.Location = New System.Drawing.Point(93, 3)
        Me.txt_AudioCD_Album.Name = "txt_AudioCD_Album"
        Me.txt_AudioCD_Album.Size = New System.Drawing.Size(462, 25)
        Me.txt_AudioCD_Album.TabIndex = 5
        Me.txt_AudioCD_Album.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txt_AudioCD_Album.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Album.WatermarkText = "Name des Albums"
        '
        'txt_AudioCD_Year
        '
        Me.txt_AudioCD_Year.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Year.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Year.Location = New System.Drawing.Point(93, 57)
        Me.txt_AudioCD_Year.Name = "txt_AudioCD_Year"
        Me.txt_AudioCD_Year.Size = New System.Drawing.Size(193, 23)
        Me.txt_AudioCD_Year.TabIndex = 7
        Me.txt_AudioCD_Year.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txt_AudioCD_Year.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Year.WatermarkText = "Jahr"
        '
        'pic_AudioCDCover
        '
        Me.pic_AudioCDCover.BackColor = System.Drawing.Color.Transparent
        Me.pic_AudioCDCover.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_AudioCDCover.Location = New System.Drawing.Point(8, 8)
        Me.pic_AudioCDCover.Name = "pic_AudioCDCover"
        Me.pic_AudioCDCover.Size = New System.Drawing.Size(120, 184)
        Me.pic_AudioCDCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_AudioCDCover.TabIndex = 0
        Me.pic_AudioCDCover.TabStop = False
        Me.pic_AudioCDCover.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.RibbonBar1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(694, 31)
        Me.Panel5.TabIndex = 2
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_AudioCD_ResetInfos, Me.btn_AudioCD_ErneutInetLaden, Me.ItemContainer1})
        Me.RibbonBar1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(694, 31)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleVisible = False
        '
        'btn_AudioCD_ResetInfos
        '
        Me.btn_AudioCD_ResetInfos.BeginGroup = True
        Me.btn_AudioCD_ResetInfos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_AudioCD_ResetInfos.Image = My.Resources.Resources.Zuruecksetzen_24
        Me.btn_AudioCD_ResetInfos.Name = "btn_AudioCD_ResetInfos"
        Me.btn_AudioCD_ResetInfos.SubItemsExpandWidth = 14
        Me.btn_AudioCD_ResetInfos.Text = "Titelinformationen zurücksetzen"
        '
        'btn_AudioCD_ErneutInetLaden
        '
        Me.btn_AudioCD_ErneutInetLaden.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_AudioCD_ErneutInetLaden.Image = My.Resources.Resources.Inet_Load_24
        Me.btn_AudioCD_ErneutInetLaden.Name = "btn_AudioCD_ErneutInetLaden"
        Me.btn_AudioCD_ErneutInetLaden.SubItemsExpandWidth = 14
        Me.btn_AudioCD_ErneutInetLaden.Text = "Daten erneut aus dem Internet laden"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_AudioCD_BildEntfernen, Me.btn_AudioCD_Bild})
        Me.ItemContainer1.Visible = False
        '
        'btn_AudioCD_BildEntfernen
        '
        Me.btn_AudioCD_BildEntfernen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_AudioCD_BildEntfernen.Image = My.Resources.Resources.Entfernen_24
        Me.btn_AudioCD_BildEntfernen.Name = "btn_AudioCD_BildEntfernen"
        Me.btn_AudioCD_BildEntfernen.SubItemsExpandWidth = 14
        Me.btn_AudioCD_BildEntfernen.Text = "Bild entfernen"
        '
        'btn_AudioCD_Bild
        '
        Me.btn_AudioCD_Bild.AutoExpandOnClick = True
        Me.btn_AudioCD_Bild.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_AudioCD_Bild.Image = My.Resources.Resources.Open_Folder_24
        Me.btn_AudioCD_Bild.Name = "btn_AudioCD_Bild"
        Me.btn_AudioCD_Bild.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_AudioCD_Bild_ausDatei, Me.btn_AudioCD_BildScannen})
        Me.btn_AudioCD_Bild.SubItemsExpandWidth = 14
        Me.btn_AudioCD_Bild.Text = "Bild einfügen..."
        '
        'btn_AudioCD_Bild_ausDatei
        '
        Me.btn_AudioCD_Bild_ausDatei.Image = My.Resources.Resources.Open_Folder_16
        Me.btn_AudioCD_Bild_ausDatei.Name = "btn_AudioCD_Bild_ausDatei"
        Me.btn_AudioCD_Bild_ausDatei.Text = "... aus Datei ..."
        '
        'btn_AudioCD_BildScannen
        '
        Me.btn_AudioCD_BildScannen.Image = My.Resources.Resources.Scanner_16
        Me.btn_AudioCD_BildScannen.Name = "btn_AudioCD_BildScannen"
        Me.btn_AudioCD_BildScannen.Text = "... scannen ..."
        '
        'Tab_AudioCD
        '
        Me.Tab_AudioCD.AttachedControl = Me.TabControlPanel3
        Me.Tab_AudioCD.Name = "Tab_AudioCD"
        Me.Tab_AudioCD.Text = "Audio-CD"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.Panel_Uebernahme)
        Me.TabControlPanel2.Controls.Add(Me.Panel8)
        Me.TabControlPanel2.Controls.Add(Me.Panel7)
        Me.TabControlPanel2.Controls.Add(Me.Panel6)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(696, 542)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = -90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.Tab_Daten
        '
        'Panel_Uebernahme
        '
        '
        '
        '
        Me.Panel_Uebernahme.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Uebernahme.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Panel_Uebernahme.Controls.Add(Me.TableLayoutPanel_DoubleBuffered1)
        Me.Panel_Uebernahme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Uebernahme.ExpandButtonVisible = False
        Me.Panel_Uebernahme.Location = New System.Drawing.Point(369, 188)
        Me.Panel_Uebernahme.Name = "Panel_Uebernahme"
        Me.Panel_Uebernahme.Size = New System.Drawing.Size(326, 353)
        Me.Panel_Uebernahme.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Uebernahme.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Uebernahme.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Uebernahme.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Uebernahme.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Uebernahme.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Uebernahme.Style.GradientAngle = 90
        Me.Panel_Uebernahme.TabIndex = 34
        Me.Panel_Uebernahme.TitleHeight = 30
        Me.Panel_Uebernahme.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Uebernahme.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Uebernahme.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Uebernahme.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.Panel_Uebernahme.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Uebernahme.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Uebernahme.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Uebernahme.TitleStyle.GradientAngle = 90
        Me.Panel_Uebernahme.TitleText = "Bereit zur Übernahme in Ihr Archiv"
        '
        'TableLayoutPanel_DoubleBuffered1
        '
        Me.TableLayoutPanel_DoubleBuffered1.ColumnCount = 2
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX14, 0, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_DriveIcon, 0, 1)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.cbo_DriveIcon, 1, 1)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX15, 0, 2)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX16, 0, 3)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX17, 0, 4)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX18, 0, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Bezeichnung, 1, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Aufbewahrungsort, 1, 3)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_DatentraegerNr, 1, 4)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Datentraegernotiz, 1, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.cbo_Kategorie, 1, 2)
        Me.TableLayoutPanel_DoubleBuffered1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_DoubleBuffered1.Location = New System.Drawing.Point(0, 30)
        Me.TableLayoutPanel_DoubleBuffered1.Name = "TableLayoutPanel_DoubleBuffered1"
        Me.TableLayoutPanel_DoubleBuffered1.RowCount = 7
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_DoubleBuffered1.Size = New System.Drawing.Size(326, 323)
        Me.TableLayoutPanel_DoubleBuffered1.TabIndex = 3
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.Location = New System.Drawing.Point(3, 3)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.PaddingLeft = 20
        Me.LabelX14.Size = New System.Drawing.Size(144, 24)
        Me.LabelX14.TabIndex = 3
        Me.LabelX14.Text = "Bezeichnung:"
        '
        'lbl_DriveIcon
        '
        Me.lbl_DriveIcon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_DriveIcon.Image = My.Resources.Resources.DR_CDRom_16
        Me.lbl_DriveIcon.Location = New System.Drawing.Point(3, 33)
        Me.lbl_DriveIcon.Name = "lbl_DriveIcon"
        Me.lbl_DriveIcon.Size = New System.Drawing.Size(144, 42)
        Me.lbl_DriveIcon.TabIndex = 1
        Me.lbl_DriveIcon.Text = "Datenträger-Symbol:"
        '
        'cbo_DriveIcon
        '
        Me.cbo_DriveIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbo_DriveIcon.DisplayMember = "Text"
        Me.cbo_DriveIcon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_DriveIcon.DropDownHeight = 420
        Me.cbo_DriveIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_DriveIcon.FocusCuesEnabled = False
        Me.cbo_DriveIcon.FormattingEnabled = True
        Me.cbo_DriveIcon.IntegralHeight = False
        Me.cbo_DriveIcon.ItemHeight = 17
        Me.cbo_DriveIcon.Location = New System.Drawing.Point(153, 33)
        Me.cbo_DriveIcon.Name = "cbo_DriveIcon"
        Me.cbo_DriveIcon.Size = New System.Drawing.Size(118, 23)
        Me.cbo_DriveIcon.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbo_DriveIcon.TabIndex = 2
        '
        'LabelX15
        '
        Me.LabelX15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX15.Location = New System.Drawing.Point(3, 81)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.PaddingLeft = 20
        Me.LabelX15.Size = New System.Drawing.Size(144, 23)
        Me.LabelX15.TabIndex = 4
        Me.LabelX15.Text = "Kategorie:"
        '
        'LabelX16
        '
        Me.LabelX16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX16.Location = New System.Drawing.Point(3, 110)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.PaddingLeft = 20
        Me.LabelX16.Size = New System.Drawing.Size(144, 23)
        Me.LabelX16.TabIndex = 5
        Me.LabelX16.Text = "Aufbewahrungsort:"
        '
        'LabelX17
        '
        Me.LabelX17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX17.Location = New System.Drawing.Point(3, 139)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.PaddingLeft = 20
        Me.LabelX17.Size = New System.Drawing.Size(144, 23)
        Me.LabelX17.TabIndex = 6
        Me.LabelX17.Text = "Nummer:"
        '
        'LabelX18
        '
        Me.LabelX18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX18.Location = New System.Drawing.Point(3, 168)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.PaddingLeft = 20
        Me.LabelX18.Size = New System.Drawing.Size(144, 23)
        Me.LabelX18.TabIndex = 7
        Me.LabelX18.Text = "Notiz:"
        '
        'txt_Bezeichnung
        '
        Me.txt_Bezeichnung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Bezeichnung.Border.Class = "TextBoxBorder"
        Me.txt_Bezeichnung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bezeichnung.Location = New System.Drawing.Point(153, 3)
        Me.txt_Bezeichnung.MaxLength = 230
        Me.txt_Bezeichnung.Name = "txt_Bezeichnung"
        Me.txt_Bezeichnung.Size = New System.Drawing.Size(170, 23)
        Me.txt_Bezeichnung.TabIndex = 8
        Me.txt_Bezeichnung.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_Bezeichnung.WatermarkText = "Bezeichnung für diesen Datenträger"
        '
        'txt_Aufbewahrungsort
        '
        Me.txt_Aufbewahrungsort.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Aufbewahrungsort.Border.Class = "TextBoxBorder"
        Me.txt_Aufbewahrungsort.Location = New System.Drawing.Point(153, 110)
        Me.txt_Aufbewahrungsort.MaxLength = 230
        Me.txt_Aufbewahrungsort.Name = "txt_Aufbewahrungsort"
        Me.txt_Aufbewahrungsort.Size = New System.Drawing.Size(170, 23)
        Me.txt_Aufbewahrungsort.TabIndex = 9
        Me.txt_Aufbewahrungsort.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_Aufbewahrungsort.WatermarkText = "Aufbewahrungsort"
        '
        'txt_DatentraegerNr
        '
        Me.txt_DatentraegerNr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_DatentraegerNr.Border.Class = "TextBoxBorder"
        Me.txt_DatentraegerNr.Location = New System.Drawing.Point(153, 139)
        Me.txt_DatentraegerNr.MaxLength = 230
        Me.txt_DatentraegerNr.Name = "txt_DatentraegerNr"
        Me.txt_DatentraegerNr.Size = New System.Drawing.Size(170, 23)
        Me.txt_DatentraegerNr.TabIndex = 10
        Me.txt_DatentraegerNr.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_DatentraegerNr.WatermarkText = "Eigene Nummer"
        '
        'txt_Datentraegernotiz
        '
        Me.txt_Datentraegernotiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Datentraegernotiz.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.txt_Datentraegernotiz.Border.Class = "TextBoxBorder"
        Me.txt_Datentraegernotiz.Location = New System.Drawing.Point(153, 168)
        Me.txt_Datentraegernotiz.MaxLength = 29980
        Me.txt_Datentraegernotiz.Multiline = True
        Me.txt_Datentraegernotiz.Name = "txt_Datentraegernotiz"
        Me.TableLayoutPanel_DoubleBuffered1.SetRowSpan(Me.txt_Datentraegernotiz, 2)
        Me.txt_Datentraegernotiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Datentraegernotiz.Size = New System.Drawing.Size(170, 152)
        Me.txt_Datentraegernotiz.TabIndex = 11
        Me.txt_Datentraegernotiz.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_Datentraegernotiz.WatermarkText = "Notiz zu dieser CD"
        '
        'cbo_Kategorie
        '
        Me.cbo_Kategorie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_Kategorie.DisplayMember = "Text"
        Me.cbo_Kategorie.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_Kategorie.DropDownHeight = 420
        Me.cbo_Kategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Kategorie.FocusCuesEnabled = False
        Me.cbo_Kategorie.FormattingEnabled = True
        Me.cbo_Kategorie.IntegralHeight = False
        Me.cbo_Kategorie.ItemHeight = 17
        Me.cbo_Kategorie.Location = New System.Drawing.Point(153, 81)
        Me.cbo_Kategorie.Name = "cbo_Kategorie"
        Me.cbo_Kategorie.Size = New System.Drawing.Size(170, 23)
        Me.cbo_Kategorie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbo_Kategorie.TabIndex = 12
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.lbl_AbbruchInfo)
        Me.Panel8.Controls.Add(Me.img_Status_PDFDateien)
        Me.Panel8.Controls.Add(Me.lbl_PDFDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_PDFDateien)
        Me.Panel8.Controls.Add(Me.lbl_DateiInfos)
        Me.Panel8.Controls.Add(Me.btn_EinlesenAbbrechen)
        Me.Panel8.Controls.Add(Me.ProgressBar1)
        Me.Panel8.Controls.Add(Me.lbl_Musikdateien)
        Me.Panel8.Controls.Add(Me.img_Status_Symbole)
        Me.Panel8.Controls.Add(Me.lbl_Info_MusikDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_Symbole)
        Me.Panel8.Controls.Add(Me.lbl_Info_Dateiinfos)
        Me.Panel8.Controls.Add(Me.lbl_Symbole)
        Me.Panel8.Controls.Add(Me.lbl_TextDateien)
        Me.Panel8.Controls.Add(Me.img_Status_WordDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_Textdateien)
        Me.Panel8.Controls.Add(Me.img_Status_ExcelDateien)
        Me.Panel8.Controls.Add(Me.lbl_Bilddateien)
        Me.Panel8.Controls.Add(Me.img_Status_BildDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_Bilddateien)
        Me.Panel8.Controls.Add(Me.img_Status_TextDateien)
        Me.Panel8.Controls.Add(Me.lbl_ExcelDateien)
        Me.Panel8.Controls.Add(Me.img_Status_MusikDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_ExcelDateien)
        Me.Panel8.Controls.Add(Me.img_Status_FileFolder)
        Me.Panel8.Controls.Add(Me.lbl_WordDateien)
        Me.Panel8.Controls.Add(Me.lbl_Info_WordDateien)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(1, 188)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(368, 353)
        Me.Panel8.TabIndex = 33
        '
        'lbl_AbbruchInfo
        '
        Me.lbl_AbbruchInfo.Location = New System.Drawing.Point(20, 324)
        Me.lbl_AbbruchInfo.Name = "lbl_AbbruchInfo"
        Me.lbl_AbbruchInfo.Size = New System.Drawing.Size(328, 20)
        Me.lbl_AbbruchInfo.TabIndex = 35
        Me.lbl_AbbruchInfo.Text = "Wird abgebrochen, einen Moment Geduld bitte..."
        Me.lbl_AbbruchInfo.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbl_AbbruchInfo.Visible = False
        '
        'img_Status_PDFDateien
        '
        Me.img_Status_PDFDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_PDFDateien.Location = New System.Drawing.Point(332, 212)
        Me.img_Status_PDFDateien.Name = "img_Status_PDFDateien"
        Me.img_Status_PDFDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_PDFDateien.TabIndex = 34
        Me.img_Status_PDFDateien.TabStop = False
        '
        'lbl_PDFDateien
        '
        Me.lbl_PDFDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PDFDateien.Location = New System.Drawing.Point(16, 208)
        Me.lbl_PDFDateien.Name = "lbl_PDFDateien"
        Me.lbl_PDFDateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_PDFDateien.TabIndex = 32
        Me.lbl_PDFDateien.Text = "PDF-Dateien:"
        '
        'lbl_Info_PDFDateien
        '
        Me.lbl_Info_PDFDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_PDFDateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_PDFDateien.Location = New System.Drawing.Point(240, 208)
        Me.lbl_Info_PDFDateien.Name = "lbl_Info_PDFDateien"
        Me.lbl_Info_PDFDateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_PDFDateien.TabIndex = 33
        Me.lbl_Info_PDFDateien.Text = "LabelX15"
        Me.lbl_Info_PDFDateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_DateiInfos
        '
        Me.lbl_DateiInfos.BackColor = System.Drawing.Color.Transparent
        Me.lbl_DateiInfos.Location = New System.Drawing.Point(16, 8)
        Me.lbl_DateiInfos.Name = "lbl_DateiInfos"
        Me.lbl_DateiInfos.Size = New System.Drawing.Size(220, 24)
        Me.lbl_DateiInfos.TabIndex = 9
        Me.lbl_DateiInfos.Text = "Informationen zu Ordner und Dateien:"
        '
        'btn_EinlesenAbbrechen
        '
        Me.btn_EinlesenAbbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_EinlesenAbbrechen.AntiAlias = True
        Me.btn_EinlesenAbbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_EinlesenAbbrechen.FocusCuesEnabled = False
        Me.btn_EinlesenAbbrechen.Image = My.Resources.Resources.Abbrechen_32
        Me.btn_EinlesenAbbrechen.Location = New System.Drawing.Point(16, 272)
        Me.btn_EinlesenAbbrechen.Name = "btn_EinlesenAbbrechen"
        Me.btn_EinlesenAbbrechen.Size = New System.Drawing.Size(332, 48)
        Me.btn_EinlesenAbbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_EinlesenAbbrechen.TabIndex = 3
        Me.btn_EinlesenAbbrechen.Text = "Datenträger einlesen<br/><b>Abbrechen</b>"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.FocusCuesEnabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 240)
        Me.ProgressBar1.MaximumSize = New System.Drawing.Size(332, 28)
        Me.ProgressBar1.MinimumSize = New System.Drawing.Size(332, 28)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(332, 28)
        Me.ProgressBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar1.TabIndex = 31
        Me.ProgressBar1.Text = "Vorschauen vorbereiten..."
        Me.ProgressBar1.TextVisible = True
        Me.ProgressBar1.Value = 50
        Me.ProgressBar1.Visible = False
        '
        'lbl_Musikdateien
        '
        Me.lbl_Musikdateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Musikdateien.Location = New System.Drawing.Point(16, 64)
        Me.lbl_Musikdateien.Name = "lbl_Musikdateien"
        Me.lbl_Musikdateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_Musikdateien.TabIndex = 7
        Me.lbl_Musikdateien.Text = "Musik-Dateien:"
        '
        'img_Status_Symbole
        '
        Me.img_Status_Symbole.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_Symbole.Location = New System.Drawing.Point(332, 40)
        Me.img_Status_Symbole.Name = "img_Status_Symbole"
        Me.img_Status_Symbole.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_Symbole.TabIndex = 30
        Me.img_Status_Symbole.TabStop = False
        '
        'lbl_Info_MusikDateien
        '
        Me.lbl_Info_MusikDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_MusikDateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_MusikDateien.Location = New System.Drawing.Point(240, 64)
        Me.lbl_Info_MusikDateien.Name = "lbl_Info_MusikDateien"
        Me.lbl_Info_MusikDateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_MusikDateien.TabIndex = 8
        Me.lbl_Info_MusikDateien.Text = "LabelX15"
        Me.lbl_Info_MusikDateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_Info_Symbole
        '
        Me.lbl_Info_Symbole.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Symbole.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Symbole.Location = New System.Drawing.Point(240, 36)
        Me.lbl_Info_Symbole.Name = "lbl_Info_Symbole"
        Me.lbl_Info_Symbole.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_Symbole.TabIndex = 29
        Me.lbl_Info_Symbole.Text = "LabelX15"
        Me.lbl_Info_Symbole.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_Info_Dateiinfos
        '
        Me.lbl_Info_Dateiinfos.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Dateiinfos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Dateiinfos.Location = New System.Drawing.Point(240, 8)
        Me.lbl_Info_Dateiinfos.Name = "lbl_Info_Dateiinfos"
        Me.lbl_Info_Dateiinfos.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_Dateiinfos.TabIndex = 10
        Me.lbl_Info_Dateiinfos.Text = "LabelX15"
        Me.lbl_Info_Dateiinfos.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_Symbole
        '
        Me.lbl_Symbole.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Symbole.Location = New System.Drawing.Point(16, 36)
        Me.lbl_Symbole.Name = "lbl_Symbole"
        Me.lbl_Symbole.Size = New System.Drawing.Size(220, 24)
        Me.lbl_Symbole.TabIndex = 28
        Me.lbl_Symbole.Text = "Symbole:"
        '
        'lbl_TextDateien
        '
        Me.lbl_TextDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TextDateien.Location = New System.Drawing.Point(16, 92)
        Me.lbl_TextDateien.Name = "lbl_TextDateien"
        Me.lbl_TextDateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_TextDateien.TabIndex = 11
        Me.lbl_TextDateien.Text = "Text-Dateien:"
        '
        'img_Status_WordDateien
        '
        Me.img_Status_WordDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_WordDateien.Location = New System.Drawing.Point(332, 180)
        Me.img_Status_WordDateien.Name = "img_Status_WordDateien"
        Me.img_Status_WordDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_WordDateien.TabIndex = 27
        Me.img_Status_WordDateien.TabStop = False
        '
        'lbl_Info_Textdateien
        '
        Me.lbl_Info_Textdateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Textdateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Textdateien.Location = New System.Drawing.Point(240, 92)
        Me.lbl_Info_Textdateien.Name = "lbl_Info_Textdateien"
        Me.lbl_Info_Textdateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_Textdateien.TabIndex = 12
        Me.lbl_Info_Textdateien.Text = "LabelX15"
        Me.lbl_Info_Textdateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'img_Status_ExcelDateien
        '
        Me.img_Status_ExcelDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_ExcelDateien.Location = New System.Drawing.Point(332, 152)
        Me.img_Status_ExcelDateien.Name = "img_Status_ExcelDateien"
        Me.img_Status_ExcelDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_ExcelDateien.TabIndex = 26
        Me.img_Status_ExcelDateien.TabStop = False
        '
        'lbl_Bilddateien
        '
        Me.lbl_Bilddateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Bilddateien.Location = New System.Drawing.Point(16, 120)
        Me.lbl_Bilddateien.Name = "lbl_Bilddateien"
        Me.lbl_Bilddateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_Bilddateien.TabIndex = 16
        Me.lbl_Bilddateien.Text = "Bild-Dateien:"
        '
        'img_Status_BildDateien
        '
        Me.img_Status_BildDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_BildDateien.Location = New System.Drawing.Point(332, 124)
        Me.img_Status_BildDateien.Name = "img_Status_BildDateien"
        Me.img_Status_BildDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_BildDateien.TabIndex = 25
        Me.img_Status_BildDateien.TabStop = False
        '
        'lbl_Info_Bilddateien
        '
        Me.lbl_Info_Bilddateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Bilddateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Bilddateien.Location = New System.Drawing.Point(240, 120)
        Me.lbl_Info_Bilddateien.Name = "lbl_Info_Bilddateien"
        Me.lbl_Info_Bilddateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_Bilddateien.TabIndex = 17
        Me.lbl_Info_Bilddateien.Text = "LabelX15"
        Me.lbl_Info_Bilddateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'img_Status_TextDateien
        '
        Me.img_Status_TextDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_TextDateien.Location = New System.Drawing.Point(332, 96)
        Me.img_Status_TextDateien.Name = "img_Status_TextDateien"
        Me.img_Status_TextDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_TextDateien.TabIndex = 24
        Me.img_Status_TextDateien.TabStop = False
        '
        'lbl_ExcelDateien
        '
        Me.lbl_ExcelDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ExcelDateien.Location = New System.Drawing.Point(16, 148)
        Me.lbl_ExcelDateien.Name = "lbl_ExcelDateien"
        Me.lbl_ExcelDateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_ExcelDateien.TabIndex = 18
        Me.lbl_ExcelDateien.Text = "Excel"
        '
        'img_Status_MusikDateien
        '
        Me.img_Status_MusikDateien.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_MusikDateien.Location = New System.Drawing.Point(332, 68)
        Me.img_Status_MusikDateien.Name = "img_Status_MusikDateien"
        Me.img_Status_MusikDateien.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_MusikDateien.TabIndex = 23
        Me.img_Status_MusikDateien.TabStop = False
        '
        'lbl_Info_ExcelDateien
        '
        Me.lbl_Info_ExcelDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_ExcelDateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_ExcelDateien.Location = New System.Drawing.Point(240, 148)
        Me.lbl_Info_ExcelDateien.Name = "lbl_Info_ExcelDateien"
        Me.lbl_Info_ExcelDateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_ExcelDateien.TabIndex = 19
        Me.lbl_Info_ExcelDateien.Text = "LabelX15"
        Me.lbl_Info_ExcelDateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'img_Status_FileFolder
        '
        Me.img_Status_FileFolder.BackColor = System.Drawing.Color.Transparent
        Me.img_Status_FileFolder.Location = New System.Drawing.Point(332, 12)
        Me.img_Status_FileFolder.Name = "img_Status_FileFolder"
        Me.img_Status_FileFolder.Size = New System.Drawing.Size(16, 16)
        Me.img_Status_FileFolder.TabIndex = 22
        Me.img_Status_FileFolder.TabStop = False
        '
        'lbl_WordDateien
        '
        Me.lbl_WordDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_WordDateien.Location = New System.Drawing.Point(16, 176)
        Me.lbl_WordDateien.Name = "lbl_WordDateien"
        Me.lbl_WordDateien.Size = New System.Drawing.Size(220, 24)
        Me.lbl_WordDateien.TabIndex = 20
        Me.lbl_WordDateien.Text = "Word-, Richtext- und HTML-Dateien:"
        '
        'lbl_Info_WordDateien
        '
        Me.lbl_Info_WordDateien.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_WordDateien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_WordDateien.Location = New System.Drawing.Point(240, 176)
        Me.lbl_Info_WordDateien.Name = "lbl_Info_WordDateien"
        Me.lbl_Info_WordDateien.Size = New System.Drawing.Size(84, 24)
        Me.lbl_Info_WordDateien.TabIndex = 21
        Me.lbl_Info_WordDateien.Text = "LabelX15"
        Me.lbl_Info_WordDateien.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.ProgressBar3)
        Me.Panel7.Controls.Add(Me.lbl_Info_Einlesen)
        Me.Panel7.Controls.Add(Me.PictureBox2)
        Me.Panel7.Controls.Add(Me.lbl_Info_ZippEinlesen)
        Me.Panel7.Controls.Add(Me.lbl_MainInfo)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(1, 85)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(4, 0, 4, 1)
        Me.Panel7.Size = New System.Drawing.Size(694, 103)
        Me.Panel7.TabIndex = 32
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar3.Location = New System.Drawing.Point(4, 90)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(686, 12)
        Me.ProgressBar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar3.TabIndex = 7
        Me.ProgressBar3.Text = "ProgressBarX1"
        Me.ProgressBar3.Visible = False
        '
        'lbl_Info_Einlesen
        '
        Me.lbl_Info_Einlesen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Einlesen.Location = New System.Drawing.Point(52, 40)
        Me.lbl_Info_Einlesen.Name = "lbl_Info_Einlesen"
        Me.lbl_Info_Einlesen.Size = New System.Drawing.Size(572, 20)
        Me.lbl_Info_Einlesen.TabIndex = 2
        Me.lbl_Info_Einlesen.Text = "lbl_Info_Einlesen"
        Me.lbl_Info_Einlesen.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.lbl_Info_Einlesen.WordWrap = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.anim_Warten
        Me.PictureBox2.Location = New System.Drawing.Point(16, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'lbl_Info_ZippEinlesen
        '
        Me.lbl_Info_ZippEinlesen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_ZippEinlesen.Image = My.Resources.Resources.Zipp_Ordner_24
        Me.lbl_Info_ZippEinlesen.Location = New System.Drawing.Point(52, 60)
        Me.lbl_Info_ZippEinlesen.Name = "lbl_Info_ZippEinlesen"
        Me.lbl_Info_ZippEinlesen.Size = New System.Drawing.Size(572, 28)
        Me.lbl_Info_ZippEinlesen.TabIndex = 6
        Me.lbl_Info_ZippEinlesen.Text = "lbl_Info_ZippEinlesen"
        '
        'lbl_MainInfo
        '
        Me.lbl_MainInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_MainInfo.Font = New System.Drawing.Font("Segoe UI", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MainInfo.Location = New System.Drawing.Point(48, 12)
        Me.lbl_MainInfo.Name = "lbl_MainInfo"
        Me.lbl_MainInfo.Size = New System.Drawing.Size(624, 24)
        Me.lbl_MainInfo.TabIndex = 5
        Me.lbl_MainInfo.Text = "Ordner und Dateien werden aufgelistet..."
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.img_Info_curr_Drive)
        Me.Panel6.Controls.Add(Me.lbl_Info_curr_Drive)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(1, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(694, 84)
        Me.Panel6.TabIndex = 15
        '
        'img_Info_curr_Drive
        '
        Me.img_Info_curr_Drive.BackColor = System.Drawing.Color.Transparent
        Me.img_Info_curr_Drive.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.img_Info_curr_Drive.Image = My.Resources.Resources.DR_Fixed_C_48
        Me.img_Info_curr_Drive.Location = New System.Drawing.Point(7, 3)
        Me.img_Info_curr_Drive.Name = "img_Info_curr_Drive"
        Me.img_Info_curr_Drive.Size = New System.Drawing.Size(48, 76)
        Me.img_Info_curr_Drive.TabIndex = 13
        '
        'lbl_Info_curr_Drive
        '
        Me.lbl_Info_curr_Drive.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_curr_Drive.Location = New System.Drawing.Point(71, 3)
        Me.lbl_Info_curr_Drive.Name = "lbl_Info_curr_Drive"
        Me.lbl_Info_curr_Drive.Size = New System.Drawing.Size(596, 76)
        Me.lbl_Info_curr_Drive.TabIndex = 14
        Me.lbl_Info_curr_Drive.Text = "LabelX14"
        '
        'Tab_Daten
        '
        Me.Tab_Daten.AttachedControl = Me.TabControlPanel2
        Me.Tab_Daten.Name = "Tab_Daten"
        Me.Tab_Daten.Text = "Daten"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tmr_Info_Einlesen
        '
        Me.tmr_Info_Einlesen.Interval = 333
        '
        'tmr_Info_ZippEntpacken
        '
        Me.tmr_Info_ZippEntpacken.Interval = 333
        '
        'tmr_InfoFileRead
        '
        Me.tmr_InfoFileRead.Interval = 250
        '
        'TextControl1
        '
        Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl1.Location = New System.Drawing.Point(720, 24)
        Me.TextControl1.Name = "TextControl1"
        Me.TextControl1.Size = New System.Drawing.Size(200, 36)
        Me.TextControl1.TabIndex = 12
        Me.TextControl1.Text = "TextControl1"
        Me.TextControl1.Visible = False
        '
        'TextControl2
        '
        Me.TextControl2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl2.Location = New System.Drawing.Point(720, 68)
        Me.TextControl2.Name = "TextControl2"
        Me.TextControl2.Size = New System.Drawing.Size(200, 36)
        Me.TextControl2.TabIndex = 13
        Me.TextControl2.Text = "TextControl2"
        Me.TextControl2.Visible = False
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbl_currFilename})
        Me.Bar1.Location = New System.Drawing.Point(0, 807)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1004, 19)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 14
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'lbl_currFilename
        '
        Me.lbl_currFilename.Name = "lbl_currFilename"
        Me.lbl_currFilename.Text = "LabelItem6"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'tmr_FolderIconsRead
        '
        Me.tmr_FolderIconsRead.Interval = 250
        '
        'Panel_MiniSize
        '
        Me.Panel_MiniSize.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel_MiniSize.BackgroundImage = My.Resources.Resources.bg_MiniArchivieren3
        Me.Panel_MiniSize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel_MiniSize.Controls.Add(Me.lbl_GadgetInfo)
        Me.Panel_MiniSize.Controls.Add(Me.btn_RostoreFrm)
        Me.Panel_MiniSize.Controls.Add(Me.ProgressBar4)
        Me.Panel_MiniSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_MiniSize.Location = New System.Drawing.Point(0, 0)
        Me.Panel_MiniSize.Name = "Panel_MiniSize"
        Me.Panel_MiniSize.Size = New System.Drawing.Size(1004, 100)
        Me.Panel_MiniSize.TabIndex = 16
        Me.Panel_MiniSize.Visible = False
        '
        'lbl_GadgetInfo
        '
        Me.lbl_GadgetInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_GadgetInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GadgetInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_GadgetInfo.Location = New System.Drawing.Point(64, 28)
        Me.lbl_GadgetInfo.Name = "lbl_GadgetInfo"
        Me.lbl_GadgetInfo.Size = New System.Drawing.Size(92, 68)
        Me.lbl_GadgetInfo.TabIndex = 2
        Me.lbl_GadgetInfo.Text = "<p align='center'>...</p>"
        Me.lbl_GadgetInfo.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbl_GadgetInfo.WordWrap = True
        '
        'btn_RostoreFrm
        '
        Me.btn_RostoreFrm.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_RostoreFrm.BackColor = System.Drawing.Color.Transparent
        Me.btn_RostoreFrm.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btn_RostoreFrm.FocusCuesEnabled = False
        Me.btn_RostoreFrm.Image = My.Resources.Resources.Dreieck_Hoch_16
        Me.btn_RostoreFrm.Location = New System.Drawing.Point(134, 12)
        Me.btn_RostoreFrm.Name = "btn_RostoreFrm"
        Me.btn_RostoreFrm.Size = New System.Drawing.Size(16, 12)
        Me.btn_RostoreFrm.TabIndex = 1
        '
        'ProgressBar4
        '
        Me.ProgressBar4.Location = New System.Drawing.Point(76, 11)
        Me.ProgressBar4.Name = "ProgressBar4"
        Me.ProgressBar4.Size = New System.Drawing.Size(56, 13)
        Me.ProgressBar4.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar4.TabIndex = 0
        '
        'frm_Archivieren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1004, 826)
        Me.Controls.Add(Me.TextControl2)
        Me.Controls.Add(Me.TextControl1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_Header)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.Panel_MiniSize)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1020, 760)
        Me.Name = "frm_Archivieren"
        Me.Text = "Datenträger archivieren"
        Me.Panel_Header.ResumeLayout(False)
        CType(Me.Tree_Directories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel_Refresh.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel_OKAbbrechen.ResumeLayout(False)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel8.ResumeLayout(False)
        Me.TabControlPanel7.ResumeLayout(False)
        Me.TabControlPanel6.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        Me.TabControlPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel4.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        CType(Me.Grid_AudioCDTracks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pic_AudioCDCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.Panel_Uebernahme.ResumeLayout(False)
        Me.TableLayoutPanel_DoubleBuffered1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.img_Status_PDFDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_Symbole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_WordDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_ExcelDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_BildDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_TextDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_MusikDateien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Status_FileFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_MiniSize.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
