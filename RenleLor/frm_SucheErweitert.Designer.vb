Partial Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SucheErweitert))
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.lbl_Info = New DevComponents.DotNetBar.LabelItem
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonX
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage5 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pic_Progress_Suche = New System.Windows.Forms.PictureBox
        Me.txt_Benutzersuche = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel_AbbruchInfo = New System.Windows.Forms.Panel
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ExpandablePanel_Suchoptionen = New DevComponents.DotNetBar.ExpandablePanel
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.chk_DisablTooltipps = New DevComponents.DotNetBar.CheckBoxItem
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
        Me.SuperTooltip2 = New DevComponents.DotNetBar.SuperTooltip
        Me.Panel_SucheLaeuft = New System.Windows.Forms.Panel
        Me.btn_SucheAbbrechen = New DevComponents.DotNetBar.ButtonX
        Me.lbl_Suchinfo = New DevComponents.DotNetBar.LabelX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar
        Me.Kontext_Datei = New DevComponents.DotNetBar.ButtonItem
        Me.btn_OpenFile = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Gehezu1 = New DevComponents.DotNetBar.ButtonItem
        Me.Kontext_Anderer = New DevComponents.DotNetBar.ButtonItem
        Me.btn_Gehezu2 = New DevComponents.DotNetBar.ButtonItem
        Me.Tree_Suchergebnis = New RenleLor.DordaVia.AdvTree_DoubleBuffered(Me.components)
        Me.NodeConnector3 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pic_Progress_Suche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel_AbbruchInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ExpandablePanel_Suchoptionen.SuspendLayout()
        Me.Panel_SuchenSpalten.SuspendLayout()
        Me.Panel_SucheLaeuft.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tree_Suchergebnis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(8, 4)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(112, 24)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Abbrechen.TabIndex = 7
        Me.btn_Abbrechen.Text = "&Schließen"
        '
        'tmr_Load
        '
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbl_Info})
        Me.Bar1.Location = New System.Drawing.Point(0, 535)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1093, 21)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 8
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'lbl_Info
        '
        Me.lbl_Info.Image = My.Resources.Resources.Lupe_Blau_16
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Text = "LabelItem1"
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 24)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.LabelX25)
        Me.Panel1.Controls.Add(Me.LabelX24)
        Me.Panel1.Controls.Add(Me.ReflectionImage5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1093, 64)
        Me.Panel1.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btn_Hilfe)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(1041, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(52, 64)
        Me.Panel5.TabIndex = 7
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Hilfe.AntiAlias = True
        Me.btn_Hilfe.BackColor = System.Drawing.Color.Transparent
        Me.btn_Hilfe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Hilfe.FocusCuesEnabled = False
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Location = New System.Drawing.Point(12, 8)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(32, 32)
        Me.btn_Hilfe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Hilfe.TabIndex = 7
        '
        'LabelX25
        '
        Me.LabelX25.BackgroundStyle.Class = ""
        Me.LabelX25.Location = New System.Drawing.Point(80, 36)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(508, 24)
        Me.LabelX25.TabIndex = 6
        Me.LabelX25.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX25.WordWrap = True
        '
        'LabelX24
        '
        Me.LabelX24.BackgroundStyle.Class = ""
        Me.LabelX24.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX24.Location = New System.Drawing.Point(80, 8)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(384, 23)
        Me.LabelX24.TabIndex = 5
        Me.LabelX24.Text = "Erweiterte Suche..."
        '
        'ReflectionImage5
        '
        Me.ReflectionImage5.BackgroundStyle.Class = ""
        Me.ReflectionImage5.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage5.Image = My.Resources.Resources.Lupe_Blau_32
        Me.ReflectionImage5.Location = New System.Drawing.Point(8, 8)
        Me.ReflectionImage5.Name = "ReflectionImage5"
        Me.ReflectionImage5.Size = New System.Drawing.Size(64, 56)
        Me.ReflectionImage5.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.pic_Progress_Suche)
        Me.Panel2.Controls.Add(Me.txt_Benutzersuche)
        Me.Panel2.Controls.Add(Me.LabelX15)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(24, 10, 24, 10)
        Me.Panel2.Size = New System.Drawing.Size(1093, 44)
        Me.Panel2.TabIndex = 10
        '
        'pic_Progress_Suche
        '
        Me.pic_Progress_Suche.Location = New System.Drawing.Point(116, -4)
        Me.pic_Progress_Suche.Name = "pic_Progress_Suche"
        Me.pic_Progress_Suche.Size = New System.Drawing.Size(100, 24)
        Me.pic_Progress_Suche.TabIndex = 5
        Me.pic_Progress_Suche.TabStop = False
        Me.pic_Progress_Suche.Visible = False
        '
        'txt_Benutzersuche
        '
        Me.txt_Benutzersuche.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_Benutzersuche.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        '
        '
        '
        Me.txt_Benutzersuche.Border.Class = "TextBoxBorder"
        Me.txt_Benutzersuche.ButtonCustom.Image = My.Resources.Resources.Lupe_Blau_16
        Me.txt_Benutzersuche.ButtonCustom.Text = "Suchen"
        Me.txt_Benutzersuche.ButtonCustom.Visible = True
        Me.txt_Benutzersuche.ButtonCustom2.Image = My.Resources.Resources.Loeschen_16
        Me.txt_Benutzersuche.ButtonCustom2.Visible = True
        Me.txt_Benutzersuche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Benutzersuche.Location = New System.Drawing.Point(102, 10)
        Me.txt_Benutzersuche.Name = "txt_Benutzersuche"
        Me.txt_Benutzersuche.Size = New System.Drawing.Size(967, 23)
        Me.txt_Benutzersuche.TabIndex = 4
        Me.txt_Benutzersuche.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Benutzersuche.WatermarkText = "Suchbegriff"
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.Class = ""
        Me.LabelX15.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX15.Location = New System.Drawing.Point(24, 10)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(78, 24)
        Me.LabelX15.TabIndex = 3
        Me.LabelX15.Text = "Suchen nach:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Panel_AbbruchInfo)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 500)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1093, 35)
        Me.Panel3.TabIndex = 11
        '
        'Panel_AbbruchInfo
        '
        Me.Panel_AbbruchInfo.Controls.Add(Me.LabelX1)
        Me.Panel_AbbruchInfo.Controls.Add(Me.PictureBox2)
        Me.Panel_AbbruchInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_AbbruchInfo.Location = New System.Drawing.Point(0, 0)
        Me.Panel_AbbruchInfo.Name = "Panel_AbbruchInfo"
        Me.Panel_AbbruchInfo.Size = New System.Drawing.Size(950, 35)
        Me.Panel_AbbruchInfo.TabIndex = 9
        Me.Panel_AbbruchInfo.Visible = False
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.Class = ""
        Me.LabelX1.Location = New System.Drawing.Point(72, 1)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(252, 32)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Suchvorgang wurde abgebrochen."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Achtung_Dreieck_32
        Me.PictureBox2.Location = New System.Drawing.Point(32, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.btn_Abbrechen)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(950, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(143, 35)
        Me.Panel4.TabIndex = 8
        '
        'ExpandablePanel_Suchoptionen
        '
        Me.ExpandablePanel_Suchoptionen.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_Suchoptionen.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel_Suchoptionen.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.RibbonBar1)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.Panel_SuchenSpalten)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_NurSpalten)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_Alles)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_Dokumentvorschauen)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_GanzesWort)
        Me.ExpandablePanel_Suchoptionen.Dock = System.Windows.Forms.DockStyle.Left
        Me.ExpandablePanel_Suchoptionen.ExpandOnTitleClick = True
        Me.ExpandablePanel_Suchoptionen.Location = New System.Drawing.Point(0, 108)
        Me.ExpandablePanel_Suchoptionen.Name = "ExpandablePanel_Suchoptionen"
        Me.ExpandablePanel_Suchoptionen.Size = New System.Drawing.Size(262, 392)
        Me.ExpandablePanel_Suchoptionen.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel_Suchoptionen.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel_Suchoptionen.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel_Suchoptionen.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel_Suchoptionen.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel_Suchoptionen.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_Suchoptionen.Style.GradientAngle = 90
        Me.ExpandablePanel_Suchoptionen.TabIndex = 12
        Me.ExpandablePanel_Suchoptionen.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel_Suchoptionen.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel_Suchoptionen.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel_Suchoptionen.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel_Suchoptionen.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_Suchoptionen.TitleText = "Suchoptionen"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.Class = ""
        Me.RibbonBar1.BackgroundStyle.Class = ""
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.RibbonBar1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 332)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(262, 60)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 6
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.Class = ""
        Me.RibbonBar1.TitleStyleMouseOver.Class = ""
        Me.RibbonBar1.TitleVisible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.Class = ""
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chk_DisablTooltipps})
        '
        'chk_DisablTooltipps
        '
        Me.chk_DisablTooltipps.Name = "chk_DisablTooltipps"
        Me.chk_DisablTooltipps.Text = "Keine Tooltipps"
        '
        'Panel_SuchenSpalten
        '
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_ID3Tag)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Titel)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Interpret)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Album)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_DateienOrdner)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Nummer)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_AufbewOrt)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Notizen)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Notiz)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Bez)
        Me.Panel_SuchenSpalten.Location = New System.Drawing.Point(28, 112)
        Me.Panel_SuchenSpalten.Name = "Panel_SuchenSpalten"
        Me.Panel_SuchenSpalten.Size = New System.Drawing.Size(224, 212)
        Me.Panel_SuchenSpalten.TabIndex = 5
        '
        'chk_Suchen_Spalte_ID3Tag
        '
        Me.chk_Suchen_Spalte_ID3Tag.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_ID3Tag.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_ID3Tag.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_ID3Tag.Location = New System.Drawing.Point(0, 180)
        Me.chk_Suchen_Spalte_ID3Tag.Name = "chk_Suchen_Spalte_ID3Tag"
        Me.chk_Suchen_Spalte_ID3Tag.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_ID3Tag.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_ID3Tag.TabIndex = 11
        Me.chk_Suchen_Spalte_ID3Tag.Text = "ID3-Tags (Musikdateien)"
        '
        'chk_Suchen_Spalte_Titel
        '
        Me.chk_Suchen_Spalte_Titel.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Titel.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Titel.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Titel.Location = New System.Drawing.Point(0, 160)
        Me.chk_Suchen_Spalte_Titel.Name = "chk_Suchen_Spalte_Titel"
        Me.chk_Suchen_Spalte_Titel.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Titel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Titel.TabIndex = 10
        Me.chk_Suchen_Spalte_Titel.Text = "Titel (Musik CD)"
        '
        'chk_Suchen_Spalte_Interpret
        '
        Me.chk_Suchen_Spalte_Interpret.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Interpret.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Interpret.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Interpret.Location = New System.Drawing.Point(0, 140)
        Me.chk_Suchen_Spalte_Interpret.Name = "chk_Suchen_Spalte_Interpret"
        Me.chk_Suchen_Spalte_Interpret.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Interpret.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Interpret.TabIndex = 9
        Me.chk_Suchen_Spalte_Interpret.Text = "Interpet"
        '
        'chk_Suchen_Spalte_Album
        '
        Me.chk_Suchen_Spalte_Album.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Album.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Album.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Album.Location = New System.Drawing.Point(0, 120)
        Me.chk_Suchen_Spalte_Album.Name = "chk_Suchen_Spalte_Album"
        Me.chk_Suchen_Spalte_Album.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Album.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Album.TabIndex = 8
        Me.chk_Suchen_Spalte_Album.Text = "Album"
        '
        'chk_Suchen_Spalte_DateienOrdner
        '
        Me.chk_Suchen_Spalte_DateienOrdner.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_DateienOrdner.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_DateienOrdner.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_DateienOrdner.Location = New System.Drawing.Point(0, 100)
        Me.chk_Suchen_Spalte_DateienOrdner.Name = "chk_Suchen_Spalte_DateienOrdner"
        Me.chk_Suchen_Spalte_DateienOrdner.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_DateienOrdner.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_DateienOrdner.TabIndex = 7
        Me.chk_Suchen_Spalte_DateienOrdner.Text = "Datei- und Ordner-Name"
        '
        'chk_Suchen_Spalte_Nummer
        '
        Me.chk_Suchen_Spalte_Nummer.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Nummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Nummer.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Nummer.Location = New System.Drawing.Point(0, 80)
        Me.chk_Suchen_Spalte_Nummer.Name = "chk_Suchen_Spalte_Nummer"
        Me.chk_Suchen_Spalte_Nummer.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Nummer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Nummer.TabIndex = 6
        Me.chk_Suchen_Spalte_Nummer.Text = "Nummer"
        '
        'chk_Suchen_Spalte_AufbewOrt
        '
        Me.chk_Suchen_Spalte_AufbewOrt.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_AufbewOrt.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_AufbewOrt.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_AufbewOrt.Location = New System.Drawing.Point(0, 60)
        Me.chk_Suchen_Spalte_AufbewOrt.Name = "chk_Suchen_Spalte_AufbewOrt"
        Me.chk_Suchen_Spalte_AufbewOrt.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_AufbewOrt.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_AufbewOrt.TabIndex = 5
        Me.chk_Suchen_Spalte_AufbewOrt.Text = "Aufbewahrungsort"
        '
        'chk_Suchen_Spalte_Notizen
        '
        Me.chk_Suchen_Spalte_Notizen.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Notizen.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Notizen.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Notizen.Location = New System.Drawing.Point(0, 40)
        Me.chk_Suchen_Spalte_Notizen.Name = "chk_Suchen_Spalte_Notizen"
        Me.chk_Suchen_Spalte_Notizen.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Notizen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Notizen.TabIndex = 4
        Me.chk_Suchen_Spalte_Notizen.Text = "Notizen"
        '
        'chk_Suchen_Spalte_Notiz
        '
        Me.chk_Suchen_Spalte_Notiz.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Notiz.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Notiz.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Notiz.Location = New System.Drawing.Point(0, 20)
        Me.chk_Suchen_Spalte_Notiz.Name = "chk_Suchen_Spalte_Notiz"
        Me.chk_Suchen_Spalte_Notiz.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Notiz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Notiz.TabIndex = 3
        Me.chk_Suchen_Spalte_Notiz.Text = "Datenträger-Notiz"
        '
        'chk_Suchen_Spalte_Bez
        '
        Me.chk_Suchen_Spalte_Bez.BackgroundStyle.Class = ""
        Me.chk_Suchen_Spalte_Bez.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Bez.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Bez.Location = New System.Drawing.Point(0, 0)
        Me.chk_Suchen_Spalte_Bez.Name = "chk_Suchen_Spalte_Bez"
        Me.chk_Suchen_Spalte_Bez.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Bez.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Spalte_Bez.TabIndex = 2
        Me.chk_Suchen_Spalte_Bez.Text = "Datenträger-Bezeichnung"
        '
        'chk_Suchen_NurSpalten
        '
        Me.chk_Suchen_NurSpalten.BackgroundStyle.Class = ""
        Me.chk_Suchen_NurSpalten.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchen_NurSpalten.FocusCuesEnabled = False
        Me.chk_Suchen_NurSpalten.Location = New System.Drawing.Point(8, 92)
        Me.chk_Suchen_NurSpalten.Name = "chk_Suchen_NurSpalten"
        Me.chk_Suchen_NurSpalten.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_NurSpalten.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_NurSpalten.TabIndex = 4
        Me.chk_Suchen_NurSpalten.Text = "Nur in folgenden Bereichen suchen:"
        '
        'chk_Suchen_Alles
        '
        Me.chk_Suchen_Alles.BackgroundStyle.Class = ""
        Me.chk_Suchen_Alles.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchen_Alles.FocusCuesEnabled = False
        Me.chk_Suchen_Alles.Location = New System.Drawing.Point(8, 72)
        Me.chk_Suchen_Alles.Name = "chk_Suchen_Alles"
        Me.chk_Suchen_Alles.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_Alles.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Alles.TabIndex = 3
        Me.chk_Suchen_Alles.Text = "In allen Bereichen suchen"
        '
        'chk_Suchen_Dokumentvorschauen
        '
        Me.chk_Suchen_Dokumentvorschauen.BackgroundStyle.Class = ""
        Me.chk_Suchen_Dokumentvorschauen.FocusCuesEnabled = False
        Me.chk_Suchen_Dokumentvorschauen.Location = New System.Drawing.Point(8, 52)
        Me.chk_Suchen_Dokumentvorschauen.Name = "chk_Suchen_Dokumentvorschauen"
        Me.chk_Suchen_Dokumentvorschauen.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_Dokumentvorschauen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_Dokumentvorschauen.TabIndex = 2
        Me.chk_Suchen_Dokumentvorschauen.Text = "In Dokumentvorschauen suchen"
        '
        'chk_Suchen_GanzesWort
        '
        Me.chk_Suchen_GanzesWort.BackgroundStyle.Class = ""
        Me.chk_Suchen_GanzesWort.FocusCuesEnabled = False
        Me.chk_Suchen_GanzesWort.Location = New System.Drawing.Point(8, 32)
        Me.chk_Suchen_GanzesWort.Name = "chk_Suchen_GanzesWort"
        Me.chk_Suchen_GanzesWort.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_GanzesWort.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Suchen_GanzesWort.TabIndex = 1
        Me.chk_Suchen_GanzesWort.Text = "Als ganzes Wort suchen"
        '
        'SuperTooltip2
        '
        Me.SuperTooltip2.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip2.HoverDelayMultiplier = 1
        Me.SuperTooltip2.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.SuperTooltip2.MinimumTooltipSize = New System.Drawing.Size(350, 20)
        Me.SuperTooltip2.PositionBelowControl = False
        '
        'Panel_SucheLaeuft
        '
        Me.Panel_SucheLaeuft.BackColor = System.Drawing.Color.White
        Me.Panel_SucheLaeuft.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel_SucheLaeuft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_SucheLaeuft.Controls.Add(Me.btn_SucheAbbrechen)
        Me.Panel_SucheLaeuft.Controls.Add(Me.lbl_Suchinfo)
        Me.Panel_SucheLaeuft.Controls.Add(Me.PictureBox1)
        Me.Panel_SucheLaeuft.Location = New System.Drawing.Point(244, 116)
        Me.Panel_SucheLaeuft.Name = "Panel_SucheLaeuft"
        Me.Panel_SucheLaeuft.Size = New System.Drawing.Size(548, 160)
        Me.Panel_SucheLaeuft.TabIndex = 14
        '
        'btn_SucheAbbrechen
        '
        Me.btn_SucheAbbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SucheAbbrechen.AntiAlias = True
        Me.btn_SucheAbbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_SucheAbbrechen.FocusCuesEnabled = False
        Me.btn_SucheAbbrechen.Location = New System.Drawing.Point(84, 76)
        Me.btn_SucheAbbrechen.Name = "btn_SucheAbbrechen"
        Me.btn_SucheAbbrechen.Size = New System.Drawing.Size(128, 28)
        Me.btn_SucheAbbrechen.TabIndex = 2
        Me.btn_SucheAbbrechen.Text = "Suche abbrechen"
        '
        'lbl_Suchinfo
        '
        Me.lbl_Suchinfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Suchinfo.BackgroundStyle.Class = ""
        Me.lbl_Suchinfo.Location = New System.Drawing.Point(64, 20)
        Me.lbl_Suchinfo.Name = "lbl_Suchinfo"
        Me.lbl_Suchinfo.Size = New System.Drawing.Size(460, 44)
        Me.lbl_Suchinfo.TabIndex = 1
        Me.lbl_Suchinfo.Text = "LabelX1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.anim_Warten
        Me.PictureBox1.Location = New System.Drawing.Point(20, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Kontext_Datei, Me.Kontext_Anderer})
        Me.ContextMenuBar1.Location = New System.Drawing.Point(800, 192)
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Size = New System.Drawing.Size(280, 25)
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar1.TabIndex = 15
        Me.ContextMenuBar1.TabStop = False
        Me.ContextMenuBar1.Text = "ContextMenuBar1"
        '
        'Kontext_Datei
        '
        Me.Kontext_Datei.AutoExpandOnClick = True
        Me.Kontext_Datei.Name = "Kontext_Datei"
        Me.Kontext_Datei.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_OpenFile, Me.btn_Gehezu1})
        Me.Kontext_Datei.Text = "Kontext_Datei"
        '
        'btn_OpenFile
        '
        Me.btn_OpenFile.Image = My.Resources.Resources.Open_Folder_16
        Me.btn_OpenFile.Name = "btn_OpenFile"
        Me.btn_OpenFile.Text = "<b>Datei öffnen</b>"
        '
        'btn_Gehezu1
        '
        Me.btn_Gehezu1.BeginGroup = True
        Me.btn_Gehezu1.Image = My.Resources.Resources.GeheZu_16
        Me.btn_Gehezu1.Name = "btn_Gehezu1"
        Me.btn_Gehezu1.Text = "Datei in Ordnerstruktur zeigen"
        '
        'Kontext_Anderer
        '
        Me.Kontext_Anderer.AutoExpandOnClick = True
        Me.Kontext_Anderer.Name = "Kontext_Anderer"
        Me.Kontext_Anderer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Gehezu2})
        Me.Kontext_Anderer.Text = "Kontext_Anderer"
        '
        'btn_Gehezu2
        '
        Me.btn_Gehezu2.Image = My.Resources.Resources.GeheZu_16
        Me.btn_Gehezu2.Name = "btn_Gehezu2"
        Me.btn_Gehezu2.Text = "In Ordnerstruktur zeigen"
        '
        'Tree_Suchergebnis
        '
        Me.Tree_Suchergebnis.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.Tree_Suchergebnis.AllowDrop = True
        Me.Tree_Suchergebnis.BackColor = System.Drawing.SystemColors.Window
        Me.Tree_Suchergebnis.BackgroundStyle.Class = "TreeBorderKey"
        Me.Tree_Suchergebnis.DoubleClickTogglesNode = False
        Me.Tree_Suchergebnis.ExpandWidth = 16
        Me.Tree_Suchergebnis.GridColumnLines = False
        Me.Tree_Suchergebnis.HotTracking = True
        Me.Tree_Suchergebnis.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Tree_Suchergebnis.Location = New System.Drawing.Point(244, 300)
        Me.Tree_Suchergebnis.Name = "Tree_Suchergebnis"
        Me.Tree_Suchergebnis.NodesConnector = Me.NodeConnector3
        Me.Tree_Suchergebnis.NodeStyle = Me.ElementStyle3
        Me.Tree_Suchergebnis.PathSeparator = ";"
        Me.Tree_Suchergebnis.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.Tree_Suchergebnis.Size = New System.Drawing.Size(717, 204)
        Me.Tree_Suchergebnis.Styles.Add(Me.ElementStyle3)
        Me.Tree_Suchergebnis.TabIndex = 13
        Me.Tree_Suchergebnis.Text = "AdvTree1"
        '
        'NodeConnector3
        '
        Me.NodeConnector3.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle3
        '
        Me.ElementStyle3.Class = ""
        Me.ElementStyle3.Name = "ElementStyle3"
        Me.ElementStyle3.TextColor = System.Drawing.SystemColors.ControlText
        '
        'frm_SucheErweitert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(1093, 556)
        Me.Controls.Add(Me.ContextMenuBar1)
        Me.Controls.Add(Me.Panel_SucheLaeuft)
        Me.Controls.Add(Me.Tree_Suchergebnis)
        Me.Controls.Add(Me.ExpandablePanel_Suchoptionen)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(684, 592)
        Me.Name = "frm_SucheErweitert"
        Me.Text = "Erweiterte Suche"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.pic_Progress_Suche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel_AbbruchInfo.ResumeLayout(False)
        Me.Panel_AbbruchInfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ExpandablePanel_Suchoptionen.ResumeLayout(False)
        Me.Panel_SuchenSpalten.ResumeLayout(False)
        Me.Panel_SucheLaeuft.ResumeLayout(False)
        Me.Panel_SucheLaeuft.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tree_Suchergebnis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
