Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'Tree_Kategorien
        '
        Me.Tree_Kategorien.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.Tree_Kategorien.AllowDrop = True
        Me.Tree_Kategorien.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.Tree_Kategorien.BackgroundStyle.Class = "TreeBorderKey"
        Me.Tree_Kategorien.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tree_Kategorien.Columns.Add(Me.ColumnHeader1)
        Me.Tree_Kategorien.Columns.Add(Me.ColumnHeader2)
        Me.Tree_Kategorien.ColumnsVisible = False
        Me.Tree_Kategorien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree_Kategorien.DoubleClickTogglesNode = False
        Me.Tree_Kategorien.DragDropEnabled = False
        Me.Tree_Kategorien.ExpandWidth = 1
        Me.Tree_Kategorien.FullRowSelect = False
        Me.Tree_Kategorien.GridColumnLines = False
        Me.Tree_Kategorien.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.Tree_Kategorien.HotTracking = True
        Me.Tree_Kategorien.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.Tree_Kategorien.Location = New System.Drawing.Point(0, 0)
        Me.Tree_Kategorien.Name = "Tree_Kategorien"
        Me.Tree_Kategorien.NodesConnector = Me.NodeConnector1
        Me.Tree_Kategorien.NodeSpacing = 2
        Me.Tree_Kategorien.NodeStyle = Me.ElementStyle1
        Me.Tree_Kategorien.PathSeparator = ";"
        Me.Tree_Kategorien.Size = New System.Drawing.Size(262, 566)
        Me.Tree_Kategorien.Styles.Add(Me.ElementStyle1)
        Me.Tree_Kategorien.TabIndex = 0
        Me.Tree_Kategorien.Text = "AdvTree1"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Name = "ColumnHeader1"
        Me.ColumnHeader1.Text = "Column"
        Me.ColumnHeader1.Width.Absolute = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Name = "ColumnHeader2"
        Me.ColumnHeader2.Text = "Column"
        Me.ColumnHeader2.Width.Absolute = 50
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'NavBtn_Kategorien
        '
        Me.NavBtn_Kategorien.AlternateShortCutText = "Strg+1"
        Me.NavBtn_Kategorien.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.NavBtn_Kategorien.Image = My.Resources.Resources.Kategorie_24
        Me.NavBtn_Kategorien.Name = "NavBtn_Kategorien"
        Me.NavBtn_Kategorien.OptionGroup = "navBar"
        Me.NavBtn_Kategorien.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.Ctrl1)
        Me.NavBtn_Kategorien.Text = "Kategorien"
        '
        'Cell1
        '
        Me.Cell1.Name = "Cell1"
        Me.Cell1.StyleMouseOver = Nothing
        Me.Cell1.Text = "(12.500)"
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.Expandable = False
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(269, 152)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(6, 713)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 4
        Me.ExpandableSplitter1.TabStop = False
        '
        'Tree_Datentraeger
        '
        Me.Tree_Datentraeger.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.Tree_Datentraeger.AllowDrop = True
        Me.Tree_Datentraeger.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.Tree_Datentraeger.BackgroundStyle.Class = "TreeBorderKey"
        Me.Tree_Datentraeger.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tree_Datentraeger.Controls.Add(Me.PanelEx2)
        Me.Tree_Datentraeger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree_Datentraeger.DragDropEnabled = False
        Me.Tree_Datentraeger.ExpandWidth = 16
        Me.Tree_Datentraeger.HotTracking = True
        Me.Tree_Datentraeger.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.Tree_Datentraeger.Location = New System.Drawing.Point(0, 25)
        Me.Tree_Datentraeger.MaximumSize = New System.Drawing.Size(800, 6000)
        Me.Tree_Datentraeger.MinimumSize = New System.Drawing.Size(200, 100)
        Me.Tree_Datentraeger.MultiSelect = True
        Me.Tree_Datentraeger.Name = "Tree_Datentraeger"
        Me.Tree_Datentraeger.NodesConnector = Me.NodeConnector2
        Me.Tree_Datentraeger.NodeSpacing = 2
        Me.Tree_Datentraeger.NodeStyle = Me.ElementStyle2
        Me.Tree_Datentraeger.PathSeparator = ";"
        Me.Tree_Datentraeger.Size = New System.Drawing.Size(240, 666)
        Me.Tree_Datentraeger.Styles.Add(Me.ElementStyle2)
        Me.Tree_Datentraeger.TabIndex = 5
        Me.Tree_Datentraeger.Text = "AdvTree1"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.btn_OrdnerStrucktLadenAbbrechen)
        Me.PanelEx2.Controls.Add(Me.ProgressBarX1)
        Me.PanelEx2.Controls.Add(Me.LabelX7)
        Me.PanelEx2.Controls.Add(Me.LabelX6)
        Me.PanelEx2.Location = New System.Drawing.Point(4, 268)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Padding = New System.Windows.Forms.Padding(16, 6, 8, 4)
        Me.PanelEx2.Size = New System.Drawing.Size(232, 72)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'btn_OrdnerStrucktLadenAbbrechen
        '
        Me.btn_OrdnerStrucktLadenAbbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OrdnerStrucktLadenAbbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_OrdnerStrucktLadenAbbrechen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_OrdnerStrucktLadenAbbrechen.FocusCuesEnabled = False
        Me.btn_OrdnerStrucktLadenAbbrechen.Location = New System.Drawing.Point(16, 48)
        Me.btn_OrdnerStrucktLadenAbbrechen.Name = "btn_OrdnerStrucktLadenAbbrechen"
        Me.btn_OrdnerStrucktLadenAbbrechen.Size = New System.Drawing.Size(208, 20)
        Me.btn_OrdnerStrucktLadenAbbrechen.TabIndex = 3
        Me.btn_OrdnerStrucktLadenAbbrechen.Text = "Ordnerstruktur laden <b>abbrechen</b>"
        '
        'ProgressBarX1
        '
        Me.ProgressBarX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBarX1.FocusCuesEnabled = False
        Me.ProgressBarX1.Location = New System.Drawing.Point(16, 38)
        Me.ProgressBarX1.Name = "ProgressBarX1"
        Me.ProgressBarX1.Size = New System.Drawing.Size(208, 10)
        Me.ProgressBarX1.TabIndex = 2
        Me.ProgressBarX1.Text = "ProgressBarX1"
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX7.Location = New System.Drawing.Point(16, 22)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(208, 16)
        Me.LabelX7.TabIndex = 1
        Me.LabelX7.Text = "Daten werden geladen..."
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX6.Image = My.Resources.Resources.Abbrechen_16
        Me.LabelX6.Location = New System.Drawing.Point(16, 6)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(208, 16)
        Me.LabelX6.TabIndex = 0
        Me.LabelX6.Text = "LabelX6"
        '
        'NodeConnector2
        '
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ExpandableSplitter2
        '
        Me.ExpandableSplitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter2.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter2.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter2.Expandable = False
        Me.ExpandableSplitter2.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter2.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter2.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter2.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter2.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter2.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter2.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter2.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter2.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter2.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter2.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter2.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter2.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter2.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter2.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter2.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter2.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter2.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter2.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter2.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter2.Location = New System.Drawing.Point(515, 152)
        Me.ExpandableSplitter2.Name = "ExpandableSplitter2"
        Me.ExpandableSplitter2.Size = New System.Drawing.Size(6, 713)
        Me.ExpandableSplitter2.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter2.TabIndex = 6
        Me.ExpandableSplitter2.TabStop = False
        '
        'Panel_Datentraeger
        '
        Me.Panel_Datentraeger.Controls.Add(Me.Tree_Datentraeger)
        Me.Panel_Datentraeger.Controls.Add(Me.Bar2)
        Me.Panel_Datentraeger.Controls.Add(Me.PanelEx1)
        Me.Panel_Datentraeger.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_Datentraeger.Location = New System.Drawing.Point(275, 152)
        Me.Panel_Datentraeger.MaximumSize = New System.Drawing.Size(800, 6000)
        Me.Panel_Datentraeger.MinimumSize = New System.Drawing.Size(200, 100)
        Me.Panel_Datentraeger.Name = "Panel_Datentraeger"
        Me.Panel_Datentraeger.Size = New System.Drawing.Size(240, 713)
        Me.Panel_Datentraeger.TabIndex = 7
        '
        'Bar2
        '
        Me.Bar2.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar2.DockSide = DevComponents.DotNetBar.eDockSide.Left
        Me.Bar2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbl_Bar2Info})
        Me.Bar2.Location = New System.Drawing.Point(0, 691)
        Me.Bar2.MaximumSize = New System.Drawing.Size(800, 22)
        Me.Bar2.MinimumSize = New System.Drawing.Size(200, 22)
        Me.Bar2.Name = "Bar2"
        Me.Bar2.Size = New System.Drawing.Size(240, 22)
        Me.Bar2.Stretch = True
        Me.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar2.TabIndex = 1
        Me.Bar2.TabStop = False
        Me.Bar2.Text = "Bar2"
        Me.Bar2.Visible = False
        '
        'lbl_Bar2Info
        '
        Me.lbl_Bar2Info.Image = My.Resources.Resources.Sanduhr_Bronze_16
        Me.lbl_Bar2Info.Name = "lbl_Bar2Info"
        Me.lbl_Bar2Info.Text = "..."
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(240, 25)
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.Style.MarginLeft = 4
        Me.PanelEx1.TabIndex = 0
        Me.PanelEx1.Text = "PanelEx1"
        '
        'Panel_DateienOrdner
        '
        Me.Panel_DateienOrdner.Controls.Add(Me.Panel1)
        Me.Panel_DateienOrdner.Controls.Add(Me.ExpandableSplitter3)
        Me.Panel_DateienOrdner.Controls.Add(Me.Bar3)
        Me.Panel_DateienOrdner.Controls.Add(Me.Panel2)
        Me.Panel_DateienOrdner.Location = New System.Drawing.Point(548, 160)
        Me.Panel_DateienOrdner.MinimumSize = New System.Drawing.Size(200, 350)
        Me.Panel_DateienOrdner.Name = "Panel_DateienOrdner"
        Me.Panel_DateienOrdner.Size = New System.Drawing.Size(712, 568)
        Me.Panel_DateienOrdner.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel_Mehrfachmarkierung)
        Me.Panel1.Controls.Add(Me.Panel_ArchivInfo)
        Me.Panel1.Controls.Add(Me.Grid_Dateiliste)
        Me.Panel1.Controls.Add(Me.Grid_AudioTracks)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 182)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 364)
        Me.Panel1.TabIndex = 5
        '
        'Panel_Mehrfachmarkierung
        '
        Me.Panel_Mehrfachmarkierung.Controls.Add(Me.LabelX19)
        Me.Panel_Mehrfachmarkierung.Controls.Add(Me.ReflectionImage3)
        Me.Panel_Mehrfachmarkierung.Location = New System.Drawing.Point(208, 128)
        Me.Panel_Mehrfachmarkierung.Name = "Panel_Mehrfachmarkierung"
        Me.Panel_Mehrfachmarkierung.Size = New System.Drawing.Size(488, 116)
        Me.Panel_Mehrfachmarkierung.TabIndex = 6
        Me.Panel_Mehrfachmarkierung.Visible = False
        '
        'LabelX19
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX19.Location = New System.Drawing.Point(80, 20)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(440, 28)
        Me.LabelX19.TabIndex = 2
        Me.LabelX19.Text = "X Datenträger markiert."
        '
        'ReflectionImage3
        '
        Me.ReflectionImage3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReflectionImage3.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage3.Image = My.Resources.Resources.MehrfachDatentraeger_32
        Me.ReflectionImage3.Location = New System.Drawing.Point(16, 16)
        Me.ReflectionImage3.Name = "ReflectionImage3"
        Me.ReflectionImage3.Size = New System.Drawing.Size(48, 64)
        Me.ReflectionImage3.TabIndex = 1
        '
        'Panel_ArchivInfo
        '
        Me.Panel_ArchivInfo.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ArchivInfo.Controls.Add(Me.LabelX18)
        Me.Panel_ArchivInfo.Controls.Add(Me.LabelX17)
        Me.Panel_ArchivInfo.Controls.Add(Me.ReflectionImage2)
        Me.Panel_ArchivInfo.Location = New System.Drawing.Point(208, 16)
        Me.Panel_ArchivInfo.Name = "Panel_ArchivInfo"
        Me.Panel_ArchivInfo.Size = New System.Drawing.Size(496, 116)
        Me.Panel_ArchivInfo.TabIndex = 5
        Me.Panel_ArchivInfo.Visible = False
        '
        'LabelX18
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(84, 52)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(400, 120)
        Me.LabelX18.TabIndex = 2
        Me.LabelX18.Text = "LabelX18"
        Me.LabelX18.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX17
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(80, 20)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(440, 28)
        Me.LabelX17.TabIndex = 1
        Me.LabelX17.Text = "Kein Datenträger markiert."
        '
        'ReflectionImage2
        '
        Me.ReflectionImage2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReflectionImage2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage2.Image = My.Resources.Resources.Info_48
        Me.ReflectionImage2.Location = New System.Drawing.Point(16, 20)
        Me.ReflectionImage2.Name = "ReflectionImage2"
        Me.ReflectionImage2.Size = New System.Drawing.Size(60, 96)
        Me.ReflectionImage2.TabIndex = 0
        '
        'Grid_Dateiliste
        '
        Me.Grid_Dateiliste.AllowEditing = False
        Me.Grid_Dateiliste.BackColor = System.Drawing.Color.White
        Me.Grid_Dateiliste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Grid_Dateiliste.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grid_Dateiliste.ColumnInfo = "3,0,0,0,0,110,Columns:"
        Me.Grid_Dateiliste.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.Grid_Dateiliste.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grid_Dateiliste.ForeColor = System.Drawing.Color.Black
        Me.Grid_Dateiliste.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.Grid_Dateiliste.Location = New System.Drawing.Point(8, 4)
        Me.Grid_Dateiliste.Name = "Grid_Dateiliste"
        Me.Grid_Dateiliste.Rows.Count = 5
        Me.Grid_Dateiliste.Rows.DefaultSize = 22
        Me.Grid_Dateiliste.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.Grid_Dateiliste.Size = New System.Drawing.Size(204, 304)
        Me.Grid_Dateiliste.StyleInfo = resources.GetString("Grid_Dateiliste.StyleInfo")
        Me.Grid_Dateiliste.TabIndex = 3
        Me.Grid_Dateiliste.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.System
        '
        'Grid_AudioTracks
        '
        Me.Grid_AudioTracks.BackColor = System.Drawing.Color.White
        Me.Grid_AudioTracks.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Grid_AudioTracks.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grid_AudioTracks.ColumnInfo = "3,0,0,0,0,110,Columns:"
        Me.Grid_AudioTracks.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.Grid_AudioTracks.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grid_AudioTracks.ForeColor = System.Drawing.Color.Black
        Me.Grid_AudioTracks.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.Grid_AudioTracks.Location = New System.Drawing.Point(236, 8)
        Me.Grid_AudioTracks.Name = "Grid_AudioTracks"
        Me.Grid_AudioTracks.Rows.Count = 5
        Me.Grid_AudioTracks.Rows.DefaultSize = 22
        Me.Grid_AudioTracks.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.Grid_AudioTracks.Size = New System.Drawing.Size(204, 304)
        Me.Grid_AudioTracks.StyleInfo = resources.GetString("Grid_AudioTracks.StyleInfo")
        Me.Grid_AudioTracks.TabIndex = 4
        Me.Grid_AudioTracks.Visible = False
        Me.Grid_AudioTracks.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.System
        '
        'ExpandableSplitter3
        '
        Me.ExpandableSplitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter3.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter3.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandableSplitter3.Expandable = False
        Me.ExpandableSplitter3.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter3.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter3.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter3.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter3.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter3.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter3.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter3.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter3.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter3.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter3.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter3.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter3.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter3.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter3.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter3.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter3.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter3.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter3.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter3.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter3.Location = New System.Drawing.Point(0, 176)
        Me.ExpandableSplitter3.Name = "ExpandableSplitter3"
        Me.ExpandableSplitter3.Size = New System.Drawing.Size(712, 6)
        Me.ExpandableSplitter3.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter3.TabIndex = 14
        Me.ExpandableSplitter3.TabStop = False
        '
        'Bar3
        '
        Me.Bar3.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbl_DateilisteInfo})
        Me.Bar3.Location = New System.Drawing.Point(0, 546)
        Me.Bar3.MaximumSize = New System.Drawing.Size(8000, 22)
        Me.Bar3.MinimumSize = New System.Drawing.Size(200, 22)
        Me.Bar3.Name = "Bar3"
        Me.Bar3.Size = New System.Drawing.Size(712, 22)
        Me.Bar3.Stretch = True
        Me.Bar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar3.TabIndex = 2
        Me.Bar3.TabStop = False
        Me.Bar3.Text = "Bar3"
        '
        'lbl_DateilisteInfo
        '
        Me.lbl_DateilisteInfo.Image = My.Resources.Resources.Info_16
        Me.lbl_DateilisteInfo.Name = "lbl_DateilisteInfo"
        Me.lbl_DateilisteInfo.PaddingLeft = 6
        Me.lbl_DateilisteInfo.Text = "LabelItem1"
        Me.lbl_DateilisteInfo.WordWrap = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Table_AudioInfo)
        Me.Panel2.Controls.Add(Me.Table_DRInfo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.MaximumSize = New System.Drawing.Size(6000, 400)
        Me.Panel2.MinimumSize = New System.Drawing.Size(200, 175)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(712, 176)
        Me.Panel2.TabIndex = 13
        '
        'Table_AudioInfo
        '
        Me.Table_AudioInfo.BackColor = System.Drawing.Color.Transparent
        Me.Table_AudioInfo.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Table_AudioInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Table_AudioInfo.ColumnCount = 7
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.Table_AudioInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.Table_AudioInfo.Controls.Add(Me.LabelX14, 0, 4)
        Me.Table_AudioInfo.Controls.Add(Me.ReflectionImage1, 0, 1)
        Me.Table_AudioInfo.Controls.Add(Me.Panel_AudioAlbum, 0, 0)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX8, 2, 1)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX9, 2, 2)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX10, 5, 1)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX11, 5, 2)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX12, 2, 3)
        Me.Table_AudioInfo.Controls.Add(Me.LabelX13, 5, 3)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Album, 3, 1)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Interpret, 3, 2)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Genre, 6, 1)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Jahr, 6, 2)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Aufbewort, 3, 3)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Nummer, 6, 3)
        Me.Table_AudioInfo.Controls.Add(Me.txt_AudioCD_Notiz, 3, 4)
        Me.Table_AudioInfo.Location = New System.Drawing.Point(4, 56)
        Me.Table_AudioInfo.Name = "Table_AudioInfo"
        Me.Table_AudioInfo.RowCount = 5
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Table_AudioInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Table_AudioInfo.Size = New System.Drawing.Size(684, 156)
        Me.Table_AudioInfo.TabIndex = 9
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Table_AudioInfo.SetColumnSpan(Me.LabelX14, 3)
        Me.LabelX14.Location = New System.Drawing.Point(3, 120)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(172, 23)
        Me.LabelX14.TabIndex = 15
        Me.LabelX14.Text = "Notiz zum Datenträger:"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReflectionImage1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.DR_AudioCD_32
        Me.ReflectionImage1.Location = New System.Drawing.Point(3, 33)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.Table_AudioInfo.SetRowSpan(Me.ReflectionImage1, 2)
        Me.ReflectionImage1.Size = New System.Drawing.Size(42, 52)
        Me.ReflectionImage1.TabIndex = 8
        '
        'Panel_AudioAlbum
        '
        Me.Panel_AudioAlbum.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_AudioAlbum.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Table_AudioInfo.SetColumnSpan(Me.Panel_AudioAlbum, 7)
        Me.Panel_AudioAlbum.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_AudioAlbum.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_AudioAlbum.Location = New System.Drawing.Point(3, 3)
        Me.Panel_AudioAlbum.Name = "Panel_AudioAlbum"
        Me.Panel_AudioAlbum.Size = New System.Drawing.Size(678, 24)
        Me.Panel_AudioAlbum.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_AudioAlbum.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_AudioAlbum.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_AudioAlbum.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_AudioAlbum.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_AudioAlbum.Style.GradientAngle = 90
        Me.Panel_AudioAlbum.Style.MarginLeft = 4
        Me.Panel_AudioAlbum.TabIndex = 7
        Me.Panel_AudioAlbum.Text = "PanelEx2"
        '
        'LabelX8
        '
        Me.LabelX8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(61, 33)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(114, 23)
        Me.LabelX8.TabIndex = 9
        Me.LabelX8.Text = "Album:"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(61, 62)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(114, 23)
        Me.LabelX9.TabIndex = 10
        Me.LabelX9.Text = "Interpret:"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(483, 33)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(54, 23)
        Me.LabelX10.TabIndex = 11
        Me.LabelX10.Text = "Genre:"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX11
        '
        Me.LabelX11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Location = New System.Drawing.Point(483, 62)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(54, 23)
        Me.LabelX11.TabIndex = 12
        Me.LabelX11.Text = "Jahr:"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        Me.LabelX12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Location = New System.Drawing.Point(61, 91)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(114, 23)
        Me.LabelX12.TabIndex = 13
        Me.LabelX12.Text = "Aufbewahrungsort:"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        Me.LabelX13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(483, 91)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(54, 23)
        Me.LabelX13.TabIndex = 14
        Me.LabelX13.Text = "Nr.:"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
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
        Me.txt_AudioCD_Album.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Album.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Album.Location = New System.Drawing.Point(181, 33)
        Me.txt_AudioCD_Album.MaxLength = 230
        Me.txt_AudioCD_Album.Name = "txt_AudioCD_Album"
        Me.txt_AudioCD_Album.Size = New System.Drawing.Size(286, 23)
        Me.txt_AudioCD_Album.TabIndex = 16
        Me.txt_AudioCD_Album.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Album.WatermarkText = "Albumname"
        '
        'txt_AudioCD_Interpret
        '
        Me.txt_AudioCD_Interpret.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Interpret.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Interpret.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Interpret.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Interpret.Location = New System.Drawing.Point(181, 62)
        Me.txt_AudioCD_Interpret.MaxLength = 230
        Me.txt_AudioCD_Interpret.Name = "txt_AudioCD_Interpret"
        Me.txt_AudioCD_Interpret.Size = New System.Drawing.Size(286, 23)
        Me.txt_AudioCD_Interpret.TabIndex = 17
        Me.txt_AudioCD_Interpret.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Interpret.WatermarkText = "Interpret"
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
        Me.txt_AudioCD_Genre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Genre.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Genre.Location = New System.Drawing.Point(543, 33)
        Me.txt_AudioCD_Genre.MaxLength = 230
        Me.txt_AudioCD_Genre.Name = "txt_AudioCD_Genre"
        Me.txt_AudioCD_Genre.Size = New System.Drawing.Size(138, 23)
        Me.txt_AudioCD_Genre.TabIndex = 18
        Me.txt_AudioCD_Genre.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Genre.WatermarkText = "Genre"
    End Sub

End Class
